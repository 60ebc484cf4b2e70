Imports DevExpress.XtraGrid.Views.Grid

Namespace Obredex.Editors
    ''' <summary>Writes a grid's visible columns and rows to a file the user picks.</summary>
    Public Class Exports
        Public Enum ExcelFormat
            Xlsx
        End Enum

        Public Enum WordFormat
            Docx
        End Enum

        ''' <summary>
        ''' Nothing is written when the user cancels, because DosyaSor then returns an empty name.
        ''' </summary>
        Public Sub Excel(view As GridView, title As String, format As ExcelFormat)
            Dim Dosya = DosyaSor(title, "Excel (*.xlsx)|*.xlsx")
            If Dosya <> "" Then view.ExportToXlsx(Dosya)
        End Sub

        Public Sub Word(view As GridView, title As String, format As WordFormat)
            Dim Dosya = DosyaSor(title, "Word (*.docx)|*.docx")
            If Dosya <> "" Then view.ExportToDocx(Dosya)
        End Sub

        Public Sub Pdf(view As GridView, title As String)
            Dim Dosya = DosyaSor(title, "Pdf (*.pdf)|*.pdf")
            If Dosya <> "" Then view.ExportToPdf(Dosya)
        End Sub

        ''' <summary>The chosen file name, or "" when the user cancels.</summary>
        Private Function DosyaSor(title As String, filtre As String) As String
            ' The title serves as both the dialog caption and the suggested file name, and the
            ' filter limits the list to one extension, e.g. "Pdf (*.pdf)|*.pdf". The dialog is
            ' disposed when the Using block ends, after its answer has been read.
            Using Dlg As New SaveFileDialog With {.Filter = filtre, .FileName = title, .Title = title}
                Return If(Dlg.ShowDialog() = DialogResult.OK, Dlg.FileName, "")
            End Using
        End Function
    End Class
End Namespace
