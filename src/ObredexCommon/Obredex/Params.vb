
Namespace Obredex.Params
    Public NotInheritable Class Controls
        ''' <summary>
        ''' True when the date lies in an open period of the module; otherwise a message and False. The periods of DONEM
        ''' (DONEMMODUL, DONEMBASTAR, DONEMBITTAR, DONEMKAPALI) that cover the date must exist and all be open. An empty
        ''' date is today's (the voucher takes Now when saved without one).
        ''' </summary>
        Public Shared Function DonemKontrol(tarih As Object, modul As Enums.Moduller) As Boolean
            Dim Tar As Date = If(tarih Is Nothing OrElse IsDBNull(tarih) OrElse tarih.ToString.Trim = "", Today, CDate(tarih)).Date
            Dim Dt = Tablo(Islemler.Command, "SELECT DONEMBASTAR, DONEMBITTAR, DONEMKAPALI FROM DONEM WHERE DONEMMODUL=@E0",
                           CInt(modul))
            Dim Kapsayan = Dt.Rows.Cast(Of DataRow).Where(Function(r) CDate(r(0)).Date <= Tar AndAlso Tar <= CDate(r(1)).Date).ToList
            Dim Mesaj As String = ""
            If Kapsayan.Count = 0 Then
                Mesaj = Tar.ToString("dd.MM.yyyy") & " Tarihi İçin Açık Dönem Tanımlı Değil ..."
            ElseIf Kapsayan.Any(Function(r) CInt(r(2)) <> 0) Then
                Mesaj = Tar.ToString("dd.MM.yyyy") & " Tarihi Kapalı Bir Döneme Ait ..."
            End If
            If Mesaj = "" Then Return True
            Call New Editors.Messages().Mesaj(Mesaj & vbCrLf & "Kayıt Yapılamaz.", True)
            Return False
        End Function
    End Class

    ''' <summary>Cash-module parameters (the one row of KASAPARAM).</summary>
    Public Class KasaParametre
        Public Property GFisOzelKodZorunlu1 As Integer
        Public Property GFisOzelKodZorunlu2 As Integer
        Public Property GFisOzelKodZorunlu3 As Integer
        Public Property KFisOzelKodOnDegerOzelKod1 As String = ""
        Public Property KFisOzelKodOnDegerOzelKod2 As String = ""
        Public Property KFisOzelKodOnDegerOzelKod3 As String = ""
        Public Property KFisAciklamaOnDegerAciklama1 As String = ""
        Public Property KFisAciklamaOnDegerAciklama2 As String = ""
        Public Property KFisAciklamaOnDegerAciklama3 As String = ""
    End Class

    Public NotInheritable Class ParamList
        Private Shared _Kasa As KasaParametre

        ''' <summary>Read from the company database on first use (Islemler.Command).</summary>
        Public Shared ReadOnly Property Kasa As KasaParametre
            Get
                If _Kasa Is Nothing Then
                    Dim Dt = Tablo(Islemler.Command, "SELECT * FROM KASAPARAM")
                    Dim P As New KasaParametre
                    If Dt.Rows.Count > 0 Then
                        Dim r = Dt.Rows(0)
                        P.GFisOzelKodZorunlu1 = CInt(r("GFISOZELKODZORUNLU1"))
                        P.GFisOzelKodZorunlu2 = CInt(r("GFISOZELKODZORUNLU2"))
                        P.GFisOzelKodZorunlu3 = CInt(r("GFISOZELKODZORUNLU3"))
                        P.KFisOzelKodOnDegerOzelKod1 = r("KFISOZELKODONDEGER1").ToString
                        P.KFisOzelKodOnDegerOzelKod2 = r("KFISOZELKODONDEGER2").ToString
                        P.KFisOzelKodOnDegerOzelKod3 = r("KFISOZELKODONDEGER3").ToString
                        P.KFisAciklamaOnDegerAciklama1 = r("KFISACIKLAMAONDEGER1").ToString
                        P.KFisAciklamaOnDegerAciklama2 = r("KFISACIKLAMAONDEGER2").ToString
                        P.KFisAciklamaOnDegerAciklama3 = r("KFISACIKLAMAONDEGER3").ToString
                    End If
                    _Kasa = P
                End If
                Return _Kasa
            End Get
        End Property
    End Class
End Namespace
