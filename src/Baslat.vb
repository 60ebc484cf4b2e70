Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading
Imports ObredexCommon.Nesneler

''' <summary>
''' The program's start: Turkish culture, the session globals from the program's settings, then the main window.
''' </summary>
Public Module Baslat

    Public Sub Main()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("tr-TR")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("tr-TR")
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Try
            Ayarla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Application.Run(New FrmAnaMenu)
    End Sub

    ''' <summary>
    ''' Fills the Islemler globals from My.Settings: an open connection to the company database, the database
    ''' names, the user read from the master database, the layout folder and the modules in use.
    ''' </summary>
    Public Sub Ayarla()
        Dim Ayar = My.Settings
        SirketName = Ayar.SirketName
        MasterName = Ayar.MasterName
        KulKod = Ayar.KulKod
        LayoutPath = IO.Path.GetFullPath(Ayar.LayoutPath)
        IO.Directory.CreateDirectory(LayoutPath)
        CalismaTarihi = Today

        Dim Baglan As New SqlConnection(Ayar.Baglanti)
        Baglan.Open()
        Islemler.Command = New SqlCommand("", Baglan)

        DtKullanicilar = New System.Data.DataTable
        Islemler.Command.CommandText = "SELECT KULKOD,KULADI,KULYETKIKOD,KULKISITKOD,KULSEVNO FROM " & MasterName & "..TKULDETAY"
        Using Adp As New SqlDataAdapter(Islemler.Command)
            Adp.Fill(DtKullanicilar)
        End Using
        Dim Kul = DtKullanicilar.Select("KULKOD='" & KulKod.Replace("'", "''") & "'")
        If Kul.Length = 0 Then Throw New Exception("Kullanıcı Bulunamadı : " & KulKod)
        KulInfo = New KullaniciBilgi With {.KULKOD = KulKod, .KULADI = Kul(0)("KULADI").ToString,
            .KULYETKIKOD = Kul(0)("KULYETKIKOD").ToString, .KULKISITKOD = Kul(0)("KULKISITKOD").ToString,
            .KULSEVNO = CInt(Kul(0)("KULSEVNO"))}
        KulSevNo = KulInfo.KULSEVNO
        Ozellikler = New KullaniciOzellik With {.HazKod = KulKod}
        Config = New List(Of ConfigBilgi) From {New ConfigBilgi With {.MdlCari = Ayar.MdlCari, .MdlMuhasebe = Ayar.MdlMuhasebe}}
    End Sub

End Module
