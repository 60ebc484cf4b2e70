Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' Fills a grid's rows from a text file: tab- or semicolon-separated, the first line naming the
''' columns by field name or caption. Each line goes into the next blank row (a new row when none
''' is left) through the focused row, so the grid's own CellValueChanged lookups run as if typed.
''' </summary>
Public Class FrmImports
    Inherits XtraForm

    Public txtDosya As New TextEdit
    Public WithEvents btnDosya As New Button
    Public WithEvents btnAktar As New Button
    Public lblBilgi As New LabelControl
    Dim Msg As New Messages
    Dim View As GridView

    Public Sub New(_View As GridView, _Modul As Moduller)
        View = _View
        ' Owned by the form whose grid it fills: it stays in front of it and takes input while that form is modal.
        Owner = View.GridControl.FindForm()
        Text = "Dışarıdan Al"
        ClientSize = New Size(480, 110)
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        lblBilgi.Text = "Metin dosyası: sekme ya da ; ile ayrılmış, ilk satırda kolon adları."
        lblBilgi.SetBounds(12, 15, 450, 20)
        txtDosya.SetBounds(12, 42, 418, 20)
        btnDosya.Text = "..."
        btnDosya.SetBounds(435, 41, 32, 23)
        btnAktar.Text = "Aktar"
        btnAktar.SetBounds(392, 75, 75, 25)
        Controls.AddRange(New Control() {lblBilgi, txtDosya, btnDosya, btnAktar})
    End Sub

    Private Sub btnDosya_Click(sender As Object, e As EventArgs) Handles btnDosya.Click
        Try
            Using Dlg As New OpenFileDialog
                Dlg.Filter = "Metin (*.txt;*.csv;*.tsv)|*.txt;*.csv;*.tsv|Tümü (*.*)|*.*"
                If Dlg.ShowDialog(Me) = DialogResult.OK Then txtDosya.Text = Dlg.FileName
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnAktar_Click(sender As Object, e As EventArgs) Handles btnAktar.Click
        Try
            ' An empty or missing path throws and ends in the error box; an empty file does
            ' nothing.
            Dim Satirlar() As String = IO.File.ReadAllLines(txtDosya.Text.Trim)
            If Satirlar.Length = 0 Then Exit Sub
            ' The header line alone picks the separator: "KOD;TUTAR" has no tab, so every line is
            ' split on ';'.
            Dim Ayrac As Char = If(Satirlar(0).Contains(vbTab), CChar(vbTab), ";"c)
            ' The grid's DataSource must be the DataTable itself; its columns give the target
            ' types and receive any added rows.
            Dim Tablo As System.Data.DataTable = CType(View.GridControl.DataSource, System.Data.DataTable)
            Dim Alanlar As New List(Of String)
            ' There is one entry per header cell, in order, so Alanlar(j) pairs with cell j of
            ' each line. A header that matches no column, or a column the table lacks, stays
            ' Nothing and its cells are skipped. When several columns match, the last one wins.
            For Each Baslik In Satirlar(0).Split(Ayrac)
                Dim Alan As String = Nothing
                For Each c As GridColumn In View.Columns
                    If String.Equals(c.FieldName, Baslik.Trim, StringComparison.OrdinalIgnoreCase) Or String.Equals(c.Caption, Baslik.Trim, StringComparison.OrdinalIgnoreCase) Then Alan = c.FieldName
                Next
                Alanlar.Add(If(Alan IsNot Nothing AndAlso Tablo.Columns.Contains(Alan), Alan, Nothing))
            Next
            Dim Satir As Integer = 0, Adet As Integer = 0
            For k = 1 To Satirlar.Length - 1
                If Satirlar(k).Trim = "" Then Continue For
                Dim Degerler() As String = Satirlar(k).Split(Ayrac)
                ' Skips rows that already hold data. Satir only moves forward, so a row filled by
                ' an earlier line is never reused.
                While Satir < View.DataRowCount AndAlso Not Bos(Satir, Alanlar)
                    Satir += 1
                End While
                ' When no blank row is left, one row is appended to the table and the line goes to
                ' handle Satir.
                If Satir >= View.DataRowCount Then Tablo.Rows.Add(Tablo.NewRow())
                View.FocusedRowHandle = Satir
                ' A line with fewer cells than headers fills only its leading columns, and extra
                ' cells are ignored.
                For j = 0 To Math.Min(Alanlar.Count, Degerler.Length) - 1
                    If Alanlar(j) Is Nothing OrElse Degerler(j).Trim = "" Then Continue For
                    ' ChangeType uses the current culture, so under tr-TR "1.234,50" becomes
                    ' 1234.5 for a Decimal column. A value that does not convert throws and stops
                    ' the import, and earlier lines stay in place.
                    View.SetFocusedRowCellValue(Alanlar(j), System.Convert.ChangeType(Degerler(j).Trim, Tablo.Columns(Alanlar(j)).DataType))
                Next
                Satir += 1
                Adet += 1
            Next
            ' Adet counts every non-blank line, including one whose cells were all skipped.
            lblBilgi.Text = Adet & " satır aktarıldı."
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A row counts as blank when every imported column is empty or a numeric zero, e.g. KOD empty
    ''' and TUTAR 0, so such a row is filled. Columns not named in the file are not checked.
    ''' </summary>
    Private Function Bos(Satir As Integer, Alanlar As List(Of String)) As Boolean
        For Each Saha In Alanlar
            If Saha Is Nothing Then Continue For
            Dim Deger As String = If(View.GetRowCellValue(Satir, Saha), "").ToString.Trim
            If Deger <> "" AndAlso Not (IsNumeric(Deger) AndAlso CDec(Deger) = 0) Then Return False
        Next
        Return True
    End Function
End Class
