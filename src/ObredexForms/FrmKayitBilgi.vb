Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' Who created and who last changed a record, and when, from SIRKETLOG. A card is found by its
''' code, a voucher by its ref: given as RefNo with an empty code, or as the code text.
''' </summary>
Public Class FrmKayitBilgi
    Inherits XtraForm

    ''' <summary>
    ''' Value labels, public so callers can read or restyle them; they are filled on Load and stay
    ''' empty when no log row matches.
    ''' </summary>
    Public lblEkleyen As New LabelControl
    Public lblEklemeTarihi As New LabelControl
    Public lblGuncelleyen As New LabelControl
    Public lblGuncellemeTarihi As New LabelControl
    Dim Msg As New Messages
    Dim Modul As Moduller
    ''' <summary>
    ''' RefNo and Kod together pick the log row; the constructor settles RefNo from the code text
    ''' when one is given.
    ''' </summary>
    Dim RefNo As Integer
    Dim Kod As String

    Public Sub New(_Modul As Moduller, _RefNo As Integer, _Kod As String)
        Modul = _Modul
        Kod = _Kod.Trim
        RefNo = _RefNo
        ' A numeric code also serves as the ref: "1234" sets RefNo to 1234. A non-numeric code
        ' such as "ABC" sets RefNo to -1, so the query's ref test looks for -1. An empty code
        ' keeps the ref passed in and turns the code test off.
        If Kod <> "" AndAlso Not Integer.TryParse(Kod, RefNo) Then RefNo = -1
        Text = "Kayıt Bilgisi"
        ClientSize = New Size(420, 150)
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        Dim Basliklar() As String = {"Ekleyen", "Ekleme Tarihi", "Güncelleyen", "Güncelleme Tarihi"}
        Dim Degerler() As LabelControl = {lblEkleyen, lblEklemeTarihi, lblGuncelleyen, lblGuncellemeTarihi}
        ' Row i puts its caption and value at y = 15 + 25·i (15, 40, 65, 90), with captions at x
        ' 15 and values at x 140.
        For i = 0 To 3
            Controls.Add(New LabelControl With {.Text = Basliklar(i) & " :", .Location = New Point(15, 15 + i * 25), .AutoSize = True})
            Degerler(i).Location = New Point(140, 15 + i * 25)
            Degerler(i).AutoSize = True
            Controls.Add(Degerler(i))
        Next
        ' A Cancel result set as CancelButton lets Escape close the dialog as well.
        Dim btnKapat As New Button With {.Text = "Kapat", .Location = New Point(320, 115), .DialogResult = DialogResult.Cancel}
        Controls.Add(btnKapat)
        CancelButton = btnKapat
    End Sub

    Private Sub FrmKayitBilgi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
                Baglan.Open()
                ' The {0} in this template becomes a user-code column. The name comes from
                ' TKULDETAY in the master database, and is '' when no user matches.
                Dim Kullanici As String = "ISNULL((SELECT TOP 1 KULADI FROM " & Islemler.MasterName & "..TKULDETAY K WHERE K.KULKOD=T1.{0}),'')"
                ' When several log rows match the module, TOP 1 with ORDER BY SIRLOGILKTAR takes
                ' the one with the earliest creation date.
                Dim cmd As New SqlCommand("SELECT TOP 1 T1.SIRLOGILKKULKOD, T1.SIRLOGILKTAR, T1.SIRLOGSONKULKOD, T1.SIRLOGSONTAR, " &
                    String.Format(Kullanici, "SIRLOGILKKULKOD") & " AS ILKKULADI, " & String.Format(Kullanici, "SIRLOGSONKULKOD") & " AS SONKULADI " &
                    "FROM SIRKETLOG T1 WITH(NOLOCK) WHERE T1.SIRLOGMODUL=@MODUL AND ((@KOD<>'' AND T1.SIRLOGKYTKODU=@KOD) OR T1.SIRLOGKYTREFNO=@REFNO) " &
                    "ORDER BY T1.SIRLOGILKTAR", Baglan)
                cmd.Parameters.AddWithValue("@MODUL", CInt(Modul))
                cmd.Parameters.AddWithValue("@KOD", Kod)
                cmd.Parameters.AddWithValue("@REFNO", RefNo)
                Using oku = cmd.ExecuteReader
                    If oku.Read Then
                        ' Code and name are joined by a space and trimmed, so a missing name
                        ' leaves just the code, and both missing leave nothing.
                        lblEkleyen.Text = (oku("SIRLOGILKKULKOD").ToString.Trim & " " & oku("ILKKULADI").ToString.Trim).Trim
                        lblEklemeTarihi.Text = Tarih(oku("SIRLOGILKTAR"))
                        lblGuncelleyen.Text = (oku("SIRLOGSONKULKOD").ToString.Trim & " " & oku("SONKULADI").ToString.Trim).Trim
                        lblGuncellemeTarihi.Text = Tarih(oku("SIRLOGSONTAR"))
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Errors, including connection failures, go to Msg.Hata, and the form still shows with
            ' empty labels.
            Msg.Hata(ex)
        End Try
    End Sub

    Private Function Tarih(Deger As Object) As String
        ' DBNull and any date in year 1900 give an empty string; other dates show as
        ' day.month.year with 24-hour time.
        If IsDBNull(Deger) OrElse CDate(Deger).Year = 1900 Then Return ""
        Return CDate(Deger).ToString("dd.MM.yyyy HH:mm:ss")
    End Function
End Class
