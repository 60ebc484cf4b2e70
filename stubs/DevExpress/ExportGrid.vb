' Stand-in for the DevExpress grid export for this program: a GridView's visible columns, captions and display texts
' written to xlsx/docx (DocumentFormat.OpenXml) and pdf (PDFsharp).
Imports System.Globalization
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports X = DocumentFormat.OpenXml.Spreadsheet
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace DevExpress.XtraGrid.Views.Grid
    Partial Public Class GridView

        ' Header, one line of display texts per row, and the footer line when the footer is shown.
        Private Function Tablo(sut As IList(Of GridColumn)) As List(Of String())
            Dim t As New List(Of String()) From {sut.Select(Function(c) c.Baslik).ToArray()}
            For h = 0 To RowCount - 1
                Dim hh = h
                t.Add(sut.Select(Function(c) Metin(c, GetRowCellValue(hh, c))).ToArray())
            Next
            If OptionsView.ShowFooter AndAlso sut.Any(Function(c) OzetMetni(c) <> "") Then t.Add(sut.Select(Function(c) OzetMetni(c)).ToArray())
            Return t
        End Function

        Public Sub ExportToXlsx(filePath As String)
            Dim sut = VisibleColumns, t = Tablo(sut)
            Using d = SpreadsheetDocument.Create(filePath, SpreadsheetDocumentType.Workbook)
                Dim wb = d.AddWorkbookPart()
                wb.Workbook = New X.Workbook()
                wb.AddNewPart(Of WorkbookStylesPart)().Stylesheet = New X.Stylesheet(
                    New X.Fonts(New X.Font(), New X.Font(New X.Bold())),
                    New X.Fills(New X.Fill(New X.PatternFill With {.PatternType = X.PatternValues.None}), New X.Fill(New X.PatternFill With {.PatternType = X.PatternValues.Gray125})),
                    New X.Borders(New X.Border()),
                    New X.CellFormats(New X.CellFormat(), New X.CellFormat With {.FontId = 1UI, .ApplyFont = True}))
                Dim ws = wb.AddNewPart(Of WorksheetPart)()
                Dim kolonlar As New X.Columns, sd As New X.SheetData
                For i = 0 To sut.Count - 1
                    kolonlar.Append(New X.Column With {.Min = CUInt(i + 1), .Max = CUInt(i + 1), .Width = System.Math.Max(sut(i).Width / 7.0, 8), .CustomWidth = True})
                Next
                For i = 0 To t.Count - 1
                    Dim r As New X.Row
                    For j = 0 To sut.Count - 1
                        Dim v = If(i > 0 AndAlso i <= RowCount, GetRowCellValue(i - 1, sut(j)), Nothing)
                        ' Numbers go into the sheet as plain values with no number format, so a
                        ' column's display format (such as a currency or decimal pattern) is lost;
                        ' DevExpress carries display formats into its xlsx export.
                        If TypeOf sut(j).ColumnEdit IsNot RepositoryItemLookUpEdit AndAlso (TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short) Then
                            r.Append(New X.Cell With {.DataType = X.CellValues.Number, .CellValue = New X.CellValue(Convert.ToString(v, CultureInfo.InvariantCulture))})
                        Else
                            r.Append(New X.Cell With {.DataType = X.CellValues.InlineString, .InlineString = New X.InlineString(New X.Text(t(i)(j))), .StyleIndex = If(i = 0 OrElse i > RowCount, 1UI, 0UI)})
                        End If
                    Next
                    sd.Append(r)
                Next
                ws.Worksheet = New X.Worksheet(kolonlar, sd)
                wb.Workbook.AppendChild(New X.Sheets()).Append(New X.Sheet With {.Id = wb.GetIdOfPart(ws), .SheetId = 1UI, .Name = "Sayfa1"})
            End Using
        End Sub

        Public Sub ExportToDocx(filePath As String)
            Dim t = Tablo(VisibleColumns)
            Using d = WordprocessingDocument.Create(filePath, WordprocessingDocumentType.Document)
                Dim m = d.AddMainDocumentPart()
                Dim tablo As New W.Table(New W.TableProperties(
                    New W.TableBorders(New W.TopBorder With {.Val = W.BorderValues.Single, .Size = 4UI}, New W.LeftBorder With {.Val = W.BorderValues.Single, .Size = 4UI},
                                       New W.BottomBorder With {.Val = W.BorderValues.Single, .Size = 4UI}, New W.RightBorder With {.Val = W.BorderValues.Single, .Size = 4UI},
                                       New W.InsideHorizontalBorder With {.Val = W.BorderValues.Single, .Size = 4UI}, New W.InsideVerticalBorder With {.Val = W.BorderValues.Single, .Size = 4UI}),
                    New W.TableWidth With {.Type = W.TableWidthUnitValues.Pct, .Width = "5000"}))
                For i = 0 To t.Count - 1
                    Dim kalin = i = 0 OrElse i > RowCount
                    tablo.Append(New W.TableRow(t(i).Select(Function(s) New W.TableCell(New W.Paragraph(New W.Run(
                        If(kalin, New W.RunProperties(New W.Bold(), New W.FontSize With {.Val = "16"}), New W.RunProperties(New W.FontSize With {.Val = "16"})),
                        New W.Text(s) With {.Space = SpaceProcessingModeValues.Preserve}))))))
                Next
                m.Document = New W.Document(New W.Body(tablo, New W.SectionProperties(
                    New W.PageSize With {.Width = 16838UI, .Height = 11906UI, .Orient = W.PageOrientationValues.Landscape},
                    New W.PageMargin With {.Top = 720, .Bottom = 720, .Left = 720UI, .Right = 720UI})))
            End Using
        End Sub

        Public Sub ExportToPdf(filePath As String)
            PdfFontlari.Kur()
            Dim sut = VisibleColumns, t = Tablo(sut)
            Dim f As New XFont("Arial", 8), fb As New XFont("Arial", 8, XFontStyleEx.Bold)
            Dim doc As New PdfDocument, gfx As XGraphics = Nothing, y = 0.0, kenar = 30.0, satirH = 14.0
            Dim pw = 841.89, ph = 595.28
            Dim olcek = (pw - 2 * kenar) / System.Math.Max(sut.Sum(Function(c) System.Math.Max(c.Width, 20)), 1)
            For i = 0 To t.Count - 1
                If gfx Is Nothing OrElse y + satirH > ph - kenar Then
                    If gfx IsNot Nothing Then gfx.Dispose()
                    Dim p = doc.AddPage()
                    p.Width = XUnit.FromPoint(pw) : p.Height = XUnit.FromPoint(ph)
                    gfx = XGraphics.FromPdfPage(p) : y = kenar
                    If i > 0 Then PdfSatir(gfx, t(0), sut, olcek, kenar, y, satirH, fb, True) : y += satirH
                End If
                PdfSatir(gfx, t(i), sut, olcek, kenar, y, satirH, If(i = 0 OrElse i > RowCount, fb, f), i = 0)
                y += satirH
            Next
            If gfx IsNot Nothing Then gfx.Dispose()
            doc.Save(filePath)
        End Sub

        Private Shared Sub PdfSatir(gfx As XGraphics, s As String(), sut As IList(Of GridColumn), olcek As Double, x As Double, y As Double, h As Double, f As XFont, baslik As Boolean)
            For j = 0 To s.Length - 1
                Dim w = System.Math.Max(sut(j).Width, 20) * olcek
                Dim r As New XRect(x, y, w, h)
                If baslik Then gfx.DrawRectangle(XBrushes.Gainsboro, r)
                gfx.DrawRectangle(XPens.Gray, r)
                Dim m = s(j)
                While m.Length > 0 AndAlso gfx.MeasureString(m, f).Width > w - 4
                    m = m.Substring(0, m.Length - 1)
                End While
                gfx.DrawString(m, f, XBrushes.Black, New XRect(x + 2, y, w - 4, h), XStringFormats.CenterLeft)
                x += w
            Next
        End Sub
    End Class

    ' Fonts for PDFsharp: DejaVu Sans (Linux) or Arial (Windows) for every family asked for.
    Friend Class PdfFontlari
        Implements IFontResolver
        Private Shared kuruldu As Boolean

        Friend Shared Sub Kur()
            If kuruldu Then Return
            kuruldu = True
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New PdfFontlari
        End Sub

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(If(bold, "B", "R"))
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Dim adaylar = If(faceName = "B", {"/usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf", "C:\Windows\Fonts\arialbd.ttf"},
                                             {"/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf", "C:\Windows\Fonts\arial.ttf"})
            Return System.IO.File.ReadAllBytes(adaylar.First(Function(a) System.IO.File.Exists(a)))
        End Function
    End Class
End Namespace
