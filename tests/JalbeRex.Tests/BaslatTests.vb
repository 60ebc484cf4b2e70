''' <summary>
''' Checks the process-wide session state that every database test relies on: company and master
''' names, an open command connection on the company database, the ADMIN user and profile, users
''' loaded, a layout folder and both modules on.
''' </summary>
<Collection("Veritabani")>
Public Class BaslatTests

    Private ReadOnly Sunucu As SqlSunucu

    Public Sub New(sunucu As SqlSunucu)
        Me.Sunucu = sunucu
    End Sub

    <Fact>
    Public Sub Ayarla_AyarlardanOturumDegiskenleriniDoldurur()
        Assert.Equal("JALBEREX", SirketName)
        Assert.Equal("JALBEREXMASTER", MasterName)
        Assert.Equal(ConnectionState.Open, Islemler.Command.Connection.State)
        Assert.Equal("JALBEREX", Islemler.Command.Connection.Database)
        Assert.Equal("ADMIN", KulInfo.KULKOD)
        Assert.Equal("ADMIN", KulInfo.KULYETKIKOD)
        Assert.True(DtKullanicilar.Rows.Count > 0)
        Assert.True(IO.Directory.Exists(LayoutPath))
        Assert.True(Config(0).MdlCari And Config(0).MdlMuhasebe)
    End Sub

End Class
