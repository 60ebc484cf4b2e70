Imports DevExpress.XtraBars

''' <summary>
''' Main window: the cash module's three entries, each form shown modeless.
''' </summary>
Public Class FrmAnaMenu

    ''' <summary>
    ''' One Messages instance, built with the application name, reports the errors of every handler
    ''' below.
    ''' </summary>
    Dim Msg As New ObredexCommon.Obredex.Editors.Messages(Islemler.ApplicationName)

    Private Sub btnKasaKartlari_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKasaKartlari.ItemClick
        Try
            ' False is passed here, whereas the voucher form passes True when it opens this list
            ' as a modal picker and reads its Result.
            Dim Form As New FrmListKasaKart(False)
            ' Show returns at once, so this Try catches only failures while the form is built and
            ' shown.
            Form.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKasaFisleri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKasaFisleri.ItemClick
        Try
            Dim Form As New FrmListKasaFis(False)
            Form.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKasaDefteri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKasaDefteri.ItemClick
        Try
            ' No cash code is passed here; the voucher form passes one, calls KasaGetir and runs
            ' Liste itself.
            Dim Form As New FrmKasaDefteri()
            Form.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
