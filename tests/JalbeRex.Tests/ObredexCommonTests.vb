Imports System.Globalization
Imports System.Threading
Imports ObredexCommon.Obredex

Public Class ConvertTests

    Private ReadOnly Cv As New ObredexCommon.Obredex.Convert

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("tr-TR")
    End Sub

    <Fact>
    Public Sub TarihVeTutar_SqlServerinAldigiBicimde()
        ' DateToSting drops the 13:45 time part and writes yyyyMMdd with no separators, so the
        ' Turkish culture set in the constructor does not change the text.
        Assert.Equal("20240115", Cv.DateToSting(New Date(2024, 1, 15, 13, 45, 0)))
        ' Nothing for a Date is the type's default, 0001-01-01, yet the expected output is
        ' 19000101, so that default is written as 1900-01-01.
        Assert.Equal("19000101", Cv.DateToSting(Nothing))
        ' Decimals are expected with a dot even though tr-TR uses a comma, so the output does not
        ' follow the thread culture.
        Assert.Equal("1234.5", Cv.DecimalToSting(1234.5D))
        Assert.Equal("-0.25", Cv.DecimalToSting(-0.25D))
    End Sub

    <Fact>
    Public Sub Metin_TurkceKulturleOkunur_BosDegerSifirVe1900()
        Assert.Equal(New Date(2024, 1, 15), Cv.StringToDate("15.01.2024"))
        Assert.Equal(New Date(2024, 1, 15), Cv.StringToDate(New Date(2024, 1, 15).ToString))
        ' Under tr-TR the dot is the group separator and the comma the decimal mark, so "1.234,56"
        ' reads as 1234.56.
        Assert.Equal(1234.56D, Cv.StringToDecimal("1.234,56"))
        Assert.Equal(1234.56D, Cv.StringToDecimal(1234.56D.ToString))
        Assert.Equal(12, Cv.StringToInteger("12"))
        ' Empty text, Nothing, DBNull and non-numeric text all fall back to 1900-01-01, 0 and 0
        ' instead of throwing.
        For Each Bos In New Object() {"", Nothing, DBNull.Value, "abc"}
            Assert.Equal(New Date(1900, 1, 1), Cv.StringToDate(Bos))
            Assert.Equal(0D, Cv.StringToDecimal(Bos))
            Assert.Equal(0, Cv.StringToInteger(Bos))
        Next
    End Sub

End Class

''' <summary>
''' Tests in this collection share one SqlSunucu and one database, and xUnit runs them one after
''' another.
''' </summary>
<Collection("Veritabani")>
Public Class YetkiDonemTests

    Private ReadOnly Sunucu As SqlSunucu

    Public Sub New(sunucu As SqlSunucu)
        Me.Sunucu = sunucu
        Thread.CurrentThread.CurrentCulture = New CultureInfo("tr-TR")
    End Sub

    <Fact>
    Public Sub Yetki_TablodaOlmayanHakReddedilir()
        ' Gives code KISITLI a single right: the Kasa.Listele number in module 37.
        Sunucu.Deger("INSERT INTO YETKI (YETKIKOD, YETKIMODUL, YETKINO) VALUES ('KISITLI', 37, " & CInt(Yetki.Kasa.Listele) & ")")
        Dim Kisitli As New Yetki.Controls("KISITLI", Islemler.Command)
        Assert.True(Kisitli.Kasa(Yetki.Kasa.Listele, False))
        Assert.False(Kisitli.Kasa(Yetki.Kasa.Sil, False))
        Assert.False(Kisitli.Cari(Yetki.Cari.CariKart, False))
        ' The logged-in user's code keeps Kasa.Sil, so the KISITLI rows do not limit other codes.
        Assert.True(New Yetki.Controls(KulInfo.KULYETKIKOD, Islemler.Command).Kasa(Yetki.Kasa.Sil, False))
        ' The checks share Islemler.Command, so they must leave no parameters on it.
        Assert.Equal(0, Islemler.Command.Parameters.Count)
    End Sub

    <Fact>
    Public Sub Donem_KapaliVeyaTanimsizDonemReddedilir()
        ' Adds a closed period covering all of 2001.
        Sunucu.Deger("INSERT INTO DONEM (DONEMMODUL, DONEMBASTAR, DONEMBITTAR, DONEMKAPALI) VALUES (37, '20010101', '20011231', 1)")
        Using E As New Ekran
            Assert.True(Params.Controls.DonemKontrol(Today, Enums.Moduller.Kasa))
            ' An empty date string is accepted.
            Assert.True(Params.Controls.DonemKontrol("", Enums.Moduller.Kasa))
            Assert.False(Params.Controls.DonemKontrol(New Date(2001, 6, 15), Enums.Moduller.Kasa))
            Assert.False(Params.Controls.DonemKontrol("15.06.1990", Enums.Moduller.Kasa))
            ' Only the two rejected calls are expected to add a message to E.Mesajlar.
            Assert.Equal(2, E.Mesajlar.Count)
        End Using
        Assert.Equal(0, Islemler.Command.Parameters.Count)
    End Sub

End Class
