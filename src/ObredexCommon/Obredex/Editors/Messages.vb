Namespace Obredex.Editors
    ''' <summary>Message and question boxes of the forms.</summary>
    Public Class Messages
        ''' <summary>
        ''' Caption of every box this instance shows; it is set once, by a constructor.
        ''' </summary>
        Private ReadOnly Baslik As String

        Public Sub New()
            ' Reads Islemler.ApplicationName when the instance is created, so a later change to
            ' that global reaches only instances created afterwards.
            Me.New(Islemler.ApplicationName)
        End Sub

        Public Sub New(applicationName As String)
            Baslik = applicationName
        End Sub

        Public Sub Hata(ex As Exception)
            ' Only the exception's Message is shown.
            Hata(ex.Message)
        End Sub

        Public Sub Hata(text As String)
            MessageBox.Show(text, Baslik, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>uyari: warning icon; otherwise information.</summary>
        Public Sub Mesaj(text As String, uyari As Boolean)
            MessageBox.Show(text, Baslik, MessageBoxButtons.OK, If(uyari, MessageBoxIcon.Warning, MessageBoxIcon.Information))
        End Sub

        ''' <summary>Yes/No question; Yes gives DialogResult.OK. uyari: warning icon and No as the default button.</summary>
        Public Function Sor(text As String, uyari As Boolean) As DialogResult
            ' With uyari, No is the default button, so pressing Enter declines; otherwise Yes is
            ' the default.
            Dim Cevap = MessageBox.Show(text, Baslik, MessageBoxButtons.YesNo, If(uyari, MessageBoxIcon.Warning, MessageBoxIcon.Question),
                                        If(uyari, MessageBoxDefaultButton.Button2, MessageBoxDefaultButton.Button1))
            ' Yes maps to OK and every other answer to Cancel, so callers compare the result with
            ' DialogResult.OK rather than Yes.
            Return If(Cevap = DialogResult.Yes, DialogResult.OK, DialogResult.Cancel)
        End Function

        ''' <summary>
        ''' Standard texts for Sor and Mesaj. For AskCloseSave and AskAdd, a Yes means discarding
        ''' unsaved changes.
        ''' </summary>
        Public ReadOnly Property AskSave As String = "Kayıt Yapılsın Mı ?"
        Public ReadOnly Property AskCloseSave As String = "Kaydedilmemiş Değişiklikler Var." & vbCrLf & "Kaydetmeden Çıkmak İstiyor Musunuz ?"
        Public ReadOnly Property AskDelete As String = "Kayıt Silinecek." & vbCrLf & "Silmek İstediğinize Emin Misiniz ?"
        Public ReadOnly Property AskAdd As String = "Kaydedilmemiş Değişiklikler Kaybolacak." & vbCrLf & "Devam Etmek İstiyor Musunuz ?"
        Public ReadOnly Property Saved As String = "Kayıt Başarıyla Yapıldı ..."
        Public ReadOnly Property Deleted As String = "Kayıt Silindi ..."
        Public ReadOnly Property Seviye As String = "Kullanıcı Seviyeniz Bu Kaydı Değiştirmeye Yetmiyor ..."
    End Class
End Namespace
