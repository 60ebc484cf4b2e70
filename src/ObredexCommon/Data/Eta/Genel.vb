Imports System.Data.SqlClient

Namespace Obredex.Data.Eta

    ''' <summary>Module locks, reference and document-number counters and the record log.</summary>
    Public Class Genel
        Dim Command As SqlCommand

        Sub New(_Command As SqlCommand)
            Command = _Command
        End Sub

        ''' <summary>Takes the module's lock row (inserted when missing) until the transaction ends.</summary>
        Public Sub GetLockTable(Modul As Integer, Cmd As SqlCommand)
            If Yaz(Cmd, "UPDATE LOCKTABLE SET LOCKDEGER=1 WHERE LOCKMODUL=@E0", Modul) = 0 Then
                Yaz(Cmd, "INSERT INTO LOCKTABLE (LOCKMODUL,LOCKDEGER) VALUES (@E0,1)", Modul)
            End If
        End Sub

        Public Sub SetLockTable(Modul As Integer, Cmd As SqlCommand)
            Yaz(Cmd, "UPDATE LOCKTABLE SET LOCKDEGER=0 WHERE LOCKMODUL=@E0", Modul)
        End Sub

        ''' <summary>
        ''' Next free reference of a module: one above both its counter and the highest reference
        ''' its tables already hold (38 cash, 4 ledger, 2 customer).
        ''' </summary>
        Public Function GetEtaRefNo(Modul As Integer, Cmd As SqlCommand) As Integer
            Dim Sorgular As New List(Of String) From {"SELECT ISNULL(MAX(REFNO),0) FROM ETAREFNO WHERE REFMODUL=@E0"}
            Select Case Modul
                Case 38 : Sorgular.Add("SELECT ISNULL(MAX(KASFISREFNO),0) FROM KASAFIS") : Sorgular.Add("SELECT ISNULL(MAX(KASFISKARREFNO),0) FROM KASAFIS")
                Case 4 : Sorgular.Add("SELECT ISNULL(MAX(MUHFISREFNO),0) FROM MUHFIS")
                Case 2 : Sorgular.Add("SELECT ISNULL(MAX(CARFISREFNO),0) FROM CARFIS") : Sorgular.Add("SELECT ISNULL(MAX(CARHARREFNO),0) FROM CARHAR")
            End Select
            Dim RefNo = 0
            For Each Sorgu In Sorgular
                RefNo = Math.Max(RefNo, CInt(Deger(Cmd, Sorgu, Modul)))
            Next
            Return RefNo + 1
        End Function

        Public Function GetEtaRefNo(Modul As Integer) As Integer
            Return GetEtaRefNo(Modul, Command)
        End Function

        ''' <summary>Records the highest reference used by a module; the counter never goes back.</summary>
        Public Sub SetEtaRefNo(Modul As Integer, RefNo As Integer)
            If CInt(Deger(Command, "SELECT COUNT(*) FROM ETAREFNO WHERE REFMODUL=@E0", Modul)) = 0 Then
                Yaz(Command, "INSERT INTO ETAREFNO (REFMODUL,REFNO) VALUES (@E0,@E1)", Modul, RefNo)
            Else
                Yaz(Command, "UPDATE ETAREFNO SET REFNO=@E1 WHERE REFMODUL=@E0 AND REFNO<@E1", Modul, RefNo)
            End If
        End Sub

        ''' <summary>
        ''' Takes the next number of a document-number series: prefix plus the number padded with
        ''' zeros to EVRHANEBOY digits, e.g. KTH000012. "" when the series does not exist.
        ''' </summary>
        Public Function GetEtaEvrakNo(Modul As Integer, EvrakSiraNo As Integer) As String
            Dim Dt = Tablo(Command, "SELECT EVRNO,EVRONTAKI,EVRHANEBOY FROM EVRAKNO WHERE EVRNOMODUL=@E0 AND EVRSIRANO=@E1", Modul, EvrakSiraNo)
            If Dt.Rows.Count = 0 Then Return ""
            Dim No = CInt(Dt.Rows(0)("EVRNO")) + 1
            Yaz(Command, "UPDATE EVRAKNO SET EVRNO=@E2 WHERE EVRNOMODUL=@E0 AND EVRSIRANO=@E1", Modul, EvrakSiraNo, No)
            Return Dt.Rows(0)("EVRONTAKI").ToString & No.ToString.PadLeft(CInt(Dt.Rows(0)("EVRHANEBOY")), "0"c)
        End Function

        ''' <summary>Log row of a record: first user and time on the first call, last user and time on every call.</summary>
        Public Sub SetSirketLog(Modul As Integer, KulKod As String, RefNo As Integer, KytKodu As String, KytTipi As Integer, Konu As Integer)
            Dim Simdi = Now.ToString("yyyyMMdd HH:mm:ss")
            If Yaz(Command, "UPDATE SIRKETLOG SET SIRLOGSONKULKOD=@E0,SIRLOGSONTAR=@E1 WHERE SIRLOGMODUL=@E2 AND SIRLOGKONU=@E3 AND SIRLOGKYTTIPI=@E4 AND SIRLOGKYTKODU=@E5 AND SIRLOGKYTREFNO=@E6",
                   If(KulKod, ""), Simdi, Modul, Konu, KytTipi, If(KytKodu, ""), RefNo) = 0 Then
                Yaz(Command, "INSERT INTO SIRKETLOG (SIRLOGMODUL,SIRLOGKONU,SIRLOGKYTTIPI,SIRLOGKYTKODU,SIRLOGKYTREFNO,SIRLOGILKKULKOD,SIRLOGILKTAR,SIRLOGSONKULKOD,SIRLOGSONTAR) VALUES (@E0,@E1,@E2,@E3,@E4,@E5,@E6,@E5,@E6)",
                    Modul, Konu, KytTipi, If(KytKodu, ""), RefNo, If(KulKod, ""), Simdi)
            End If
        End Sub

        ''' <summary>Removes the log rows of a deleted record and logs the deletion itself.</summary>
        Public Sub DeleteSirketLog(Modul As Integer, RefNo As Integer, KytKodu As String, KytTipi As Integer, Konu As Integer)
            Yaz(Command, "DELETE FROM SIRKETLOG WHERE SIRLOGMODUL=@E0 AND SIRLOGKYTREFNO=@E1 AND SIRLOGKYTKODU=@E2", Modul, RefNo, If(KytKodu, ""))
            SetSirketLog(Modul, Islemler.KulKod, RefNo, KytKodu, KytTipi, Konu)
        End Sub

    End Class

End Namespace
