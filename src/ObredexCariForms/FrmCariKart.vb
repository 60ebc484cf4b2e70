Imports DevExpress.XtraEditors

''' <summary>Customer card: opens a new card or an existing one and saves it to CARKART.</summary>
Public Class FrmCariKart
    Inherits XtraForm

    ''' <summary>
    ''' Passed to the constructor and kept in Tip, with Normal as 0 and Potansiyel as 1.
    ''' </summary>
    Public Enum PotType
        Normal = 0
        Potansiyel = 1
    End Enum

    Dim Msg As New Obredex.Editors.Messages
    Dim Modul As Integer
    Dim Tip As PotType
    ''' <summary>
    ''' Decides whether Kaydet checks that the code is still free. Eski_carkart and a successful
    ''' save set it False, and Yeni_carkart sets it True again.
    ''' </summary>
    Dim YeniKart As Boolean = True

    Public Panel1 As New PanelControl With {.Dock = DockStyle.Fill}
    Public txtCarKod, txtCarUnvan, txtCarMuhKodu, txtCarEkChar1, txtCarUyari As TextEdit
    ''' <summary>
    ''' The check box and the save button are placed at fixed points on Panel1, not through Alan.
    ''' </summary>
    Public chkCarCalFlag As New CheckBox With {.Text = "Çalışıyor", .Checked = True, .Location = New Point(120, 150)}
    Public WithEvents btnKaydet As New Button With {.Text = "Kaydet", .Location = New Point(120, 180)}

    Public Sub New(_Modul As Integer, _Tip As PotType)
        Modul = _Modul
        Tip = _Tip
        Text = "Cari Kart"
        Size = New Size(560, 260)
        StartPosition = FormStartPosition.CenterScreen
        txtCarKod = Alan(Panel1, "Cari Kodu", 0, 0)
        txtCarUnvan = Alan(Panel1, "Ünvanı", 0, 1, Nothing, 400)
        txtCarMuhKodu = Alan(Panel1, "Muhasebe Kodu", 0, 2)
        txtCarEkChar1 = Alan(Panel1, "Yedek Muh. Kodu", 0, 3)
        txtCarUyari = Alan(Panel1, "Uyarı", 0, 4, Nothing, 400)
        Panel1.Controls.Add(chkCarCalFlag)
        Panel1.Controls.Add(btnKaydet)
        Controls.Add(Panel1)
    End Sub

    ''' <summary>
    ''' Clears the five boxes, marks the card as active and unlocks the code so a new one can be
    ''' typed.
    ''' </summary>
    Public Sub Yeni_carkart()
        YeniKart = True
        For Each Kutu In {txtCarKod, txtCarUnvan, txtCarMuhKodu, txtCarEkChar1, txtCarUyari}
            Kutu.Text = ""
        Next
        chkCarCalFlag.Checked = True
        txtCarKod.Properties.ReadOnly = False
    End Sub

    ''' <summary>
    ''' An unknown code only shows a message, so YeniKart and the fields keep whatever the previous
    ''' card left.
    ''' </summary>
    Public Sub Eski_carkart(CarKod As String)
        Try
            Dim Dt = Getir("SELECT * FROM CARKART WITH(NOLOCK) WHERE CARKOD=@CARKOD", "@CARKOD", CarKod)
            If Dt.Rows.Count = 0 Then Msg.Mesaj("Kayıt Bulunamadı ...", True) : Exit Sub
            Dim Dr = Dt.Rows(0)
            YeniKart = False
            txtCarKod.Text = Dr("CARKOD").ToString.Trim
            txtCarUnvan.Text = Dr("CARUNVAN").ToString.Trim
            txtCarMuhKodu.Text = Dr("CARMUHKODU").ToString.Trim
            txtCarEkChar1.Text = Dr("CAREKCHAR1").ToString.Trim
            txtCarUyari.Text = Dr("CARUYARI").ToString.Trim
            ' Any trimmed value other than "0" counts as active. A NULL column gives "" through
            ' ToString, so it also checks the box.
            chkCarCalFlag.Checked = Dr("CARCALFLAG").ToString.Trim <> "0"
            ' The code is locked because Kaydet uses it as the key of the row it deletes and
            ' re-inserts.
            txtCarKod.Properties.ReadOnly = True
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>Saves the card (delete and insert of its row) and closes; a new code must not exist yet.</summary>
    Public Sub Kaydet()
        Try
            Dim CarKod = txtCarKod.Text.Trim
            If CarKod = "" Then Msg.Mesaj("Lütfen Cari Kodu Belirtiniz ...", True) : Exit Sub
            ' Only a new card is checked for a clash. For an existing card the row with this code
            ' is expected and gets replaced. For example, a new card with a code already in
            ' CARKART stops here with nothing written.
            If YeniKart AndAlso Getir("SELECT CARKOD FROM CARKART WHERE CARKOD=@CARKOD", "@CARKOD", CarKod).Rows.Count > 0 Then
                Msg.Mesaj("Bu Cari Kod Kullanılıyor ...", True) : Exit Sub
            End If
            ' The row is replaced by a delete followed by an insert of six columns. Columns not
            ' named in the INSERT are not carried over from the deleted row. Parameters follow the
            ' statements as name and value pairs, and the active flag is sent as "1" or "0".
            Yaz({"DELETE FROM CARKART WHERE CARKOD=@CARKOD",
                 "INSERT INTO CARKART (CARKOD,CARUNVAN,CARCALFLAG,CARUYARI,CARMUHKODU,CAREKCHAR1) VALUES (@CARKOD,@CARUNVAN,@CARCALFLAG,@CARUYARI,@CARMUHKODU,@CAREKCHAR1)"},
                "@CARKOD", CarKod, "@CARUNVAN", txtCarUnvan.Text.Trim, "@CARCALFLAG", If(chkCarCalFlag.Checked, "1", "0"),
                "@CARUYARI", txtCarUyari.Text.Trim, "@CARMUHKODU", txtCarMuhKodu.Text.Trim, "@CAREKCHAR1", txtCarEkChar1.Text.Trim)
            YeniKart = False
            ' On a form shown with ShowDialog this closes it and returns OK to the caller.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKaydet_Click(sender As Object, e As EventArgs) Handles btnKaydet.Click
        Kaydet()
    End Sub
End Class
