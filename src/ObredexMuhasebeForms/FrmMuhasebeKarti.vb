Imports DevExpress.XtraEditors

''' <summary>Ledger account card over MUHHESAP: a new account or an existing one, saved.</summary>
Public Class FrmMuhasebeKarti
    Inherits XtraForm

    Dim Msg As New Obredex.Editors.Messages
    ''' <summary>
    ''' True for a blank card and after YeniMuhasebeHesap, False once an account is loaded or saved;
    ''' Kaydet checks for a duplicate code only while it is True.
    ''' </summary>
    Dim YeniHesap As Boolean = True

    Public Panel1 As New PanelControl With {.Dock = DockStyle.Fill}
    Public txtMuhKod, txtMuhAdi As TextEdit
    Public WithEvents btnKaydet As New Button With {.Text = "Kaydet", .Location = New Point(120, 70)}

    Public Sub New()
        Text = "Muhasebe Hesap Kartı"
        Size = New Size(560, 150)
        StartPosition = FormStartPosition.CenterScreen
        txtMuhKod = Alan(Panel1, "Hesap Kodu", 0, 0)
        txtMuhAdi = Alan(Panel1, "Hesap Adı", 0, 1, Nothing, 400)
        Panel1.Controls.Add(btnKaydet)
        Controls.Add(Panel1)
    End Sub

    Public Sub YeniMuhasebeHesap()
        YeniHesap = True
        txtMuhKod.Text = ""
        txtMuhAdi.Text = ""
        ' The code can be typed only for a new account.
        txtMuhKod.Properties.ReadOnly = False
    End Sub

    Public Sub Eski_Hesap(HesKod As String)
        Try
            Dim Dt = Getir("SELECT MUHKOD, MUHADI1 FROM MUHHESAP WITH(NOLOCK) WHERE MUHKOD=@MUHKOD", "@MUHKOD", HesKod)
            ' When the code is not found, a message is shown and the card's state is left as it
            ' was.
            If Dt.Rows.Count = 0 Then Msg.Mesaj("Kayıt Bulunamadı ...", True) : Exit Sub
            YeniHesap = False
            txtMuhKod.Text = Dt.Rows(0)("MUHKOD").ToString.Trim
            txtMuhAdi.Text = Dt.Rows(0)("MUHADI1").ToString.Trim
            ' The code of a loaded account is locked, so saving replaces that same row.
            txtMuhKod.Properties.ReadOnly = True
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>Saves the account (delete and insert of its row) and closes; a new code must not exist yet.</summary>
    Public Sub Kaydet()
        Try
            Dim MuhKod = txtMuhKod.Text.Trim
            If MuhKod = "" Then Msg.Mesaj("Lütfen Hesap Kodu Belirtiniz ...", True) : Exit Sub
            ' A new code that already exists is refused before anything is written; an existing
            ' account skips this check.
            If YeniHesap AndAlso Getir("SELECT MUHKOD FROM MUHHESAP WHERE MUHKOD=@MUHKOD", "@MUHKOD", MuhKod).Rows.Count > 0 Then
                Msg.Mesaj("Bu Hesap Kodu Kullanılıyor ...", True) : Exit Sub
            End If
            ' Delete then insert run in one transaction through Yaz, so for a new or an existing
            ' code the table ends with one row carrying the current name, or nothing changes if
            ' either step fails.
            Yaz({"DELETE FROM MUHHESAP WHERE MUHKOD=@MUHKOD", "INSERT INTO MUHHESAP (MUHKOD,MUHADI1) VALUES (@MUHKOD,@MUHADI1)"},
                "@MUHKOD", MuhKod, "@MUHADI1", txtMuhAdi.Text.Trim)
            ' After a save the card counts as existing, so a second save replaces the row instead
            ' of failing the duplicate check.
            YeniHesap = False
            ' Closes the card with OK when it was shown with ShowDialog.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKaydet_Click(sender As Object, e As EventArgs) Handles btnKaydet.Click
        Kaydet()
    End Sub
End Class
