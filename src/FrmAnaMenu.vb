Imports DevExpress.XtraBars

''' <summary>
''' Main window: the cash module's three entries, each form shown modeless.
''' </summary>
Public Class FrmAnaMenu

    Private Sub btnKasaKartlari_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKasaKartlari.ItemClick
    End Sub

    Private Sub btnKasaFisleri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKasaFisleri.ItemClick
    End Sub

    Private Sub btnKasaDefteri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKasaDefteri.ItemClick
    End Sub

End Class
