Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Obredex.Editors

''' <summary>The user picks a format and a file; the grid's visible columns and rows are written to it.</summary>
Public Class FrmExport
    Inherits XtraForm

    Public cmbBicim As New ComboBox
    Public txtDosya As New TextEdit
    Public WithEvents btnDosya As New Button
    Public WithEvents btnAktar As New Button
    Dim Msg As New Messages
    Dim View As GridView
    ''' <summary>
    ''' Index-aligned with cmbBicim's items and with the Select Case in btnAktar_Click (0 xlsx, 1
    ''' docx, 2 pdf), so a new format has to be added in all three places.
    ''' </summary>
    Dim Uzantilar() As String = {".xlsx", ".docx", ".pdf"}

    Public Sub New(_View As GridView, _Baslik As String)
        View = _View
        Text = "Dışa Aktar - " & _Baslik
        ClientSize = New Size(480, 110)
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.Add(New LabelControl With {.Text = "Biçim :", .Location = New Point(12, 15)})
        Controls.Add(New LabelControl With {.Text = "Dosya :", .Location = New Point(12, 45)})
        cmbBicim.DropDownStyle = ComboBoxStyle.DropDownList
        cmbBicim.Items.AddRange(New Object() {"Excel (*.xlsx)", "Word (*.docx)", "Pdf (*.pdf)"})
        ' This is set before the SelectedIndexChanged handler is attached, so it does not rewrite
        ' the path. Index 0 matches the .xlsx of the default path.
        cmbBicim.SelectedIndex = 0
        cmbBicim.SetBounds(70, 12, 200, 21)
        txtDosya.SetBounds(70, 42, 360, 20)
        txtDosya.Text = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), _Baslik & ".xlsx")
        btnDosya.Text = "..."
        btnDosya.SetBounds(435, 41, 32, 23)
        btnAktar.Text = "Aktar"
        btnAktar.SetBounds(392, 75, 75, 25)
        Controls.AddRange(New Control() {cmbBicim, txtDosya, btnDosya, btnAktar})
        ' ChangeExtension swaps only the last extension: …\Kasa Listesi.xlsx becomes …\Kasa
        ' Listesi.pdf when Pdf is chosen, and any name the user typed is kept.
        AddHandler cmbBicim.SelectedIndexChanged, Sub() txtDosya.Text = IO.Path.ChangeExtension(txtDosya.Text, Uzantilar(cmbBicim.SelectedIndex))
    End Sub

    Private Sub btnDosya_Click(sender As Object, e As EventArgs) Handles btnDosya.Click
        Try
            Using Dlg As New SaveFileDialog
                Dlg.Filter = cmbBicim.Text & "|*" & Uzantilar(cmbBicim.SelectedIndex)
                ' Only the file name is suggested; the folder part of txtDosya is not passed to
                ' the dialog.
                Dlg.FileName = IO.Path.GetFileName(txtDosya.Text)
                If Dlg.ShowDialog(Me) = DialogResult.OK Then txtDosya.Text = Dlg.FileName
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnAktar_Click(sender As Object, e As EventArgs) Handles btnAktar.Click
        Try
            Dim Dosya As String = txtDosya.Text.Trim
            ' An empty path does nothing and keeps the form open.
            If Dosya = "" Then Exit Sub
            Select Case cmbBicim.SelectedIndex
                Case 0 : View.ExportToXlsx(Dosya)
                Case 1 : View.ExportToDocx(Dosya)
                Case 2 : View.ExportToPdf(Dosya)
            End Select
            ' The form closes with OK only after the export call returns. On an exception the
            ' error is shown and the form stays open for another try.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
