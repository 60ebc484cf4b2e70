Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' Print designs of a design module. The chosen design's first query gives the record's fields
''' (name : value lines), its second query, if any, the record's lines (a table); both take @KOD.
''' They are printed through a PrintDocument shown in a print preview.
''' </summary>
Public Class FrmListDizaynTip
    Inherits FrmListTemel

    Dim Modul As Design.Moduller
    Dim Kod As String
    ''' <summary>
    ''' Text to print, one entry per printed line; Sec rebuilds it each time a design is picked.
    ''' </summary>
    Dim Yazilacak As New List(Of String)
    ''' <summary>
    ''' Index of the next line of Yazilacak to draw. It carries over between PrintPage calls so each
    ''' page continues where the last one stopped, and it is reset before each run.
    ''' </summary>
    Dim Sira As Integer
    Public WithEvents Belge As New PrintDocument

    Public Sub New(_Modul As Design.Moduller, _Kod As String, _P3 As String, _P4 As String)
        Modul = _Modul
        Kod = _Kod
        Text = "Dizaynlar"
        Kolon("DZYNO", "No", 60)
        Kolon("DZYADI", "Dizayn Adı", 400)
        ' Lists only this module's designs whose name contains the search text.
        Sorgu = "SELECT DZYNO, DZYADI, DZYSQL1, DZYSQL2 FROM DIZAYN WITH(NOLOCK) WHERE DZYMODUL=@MODUL " &
            "AND DZYADI LIKE '%' + @Arama + '%' ORDER BY DZYNO"
    End Sub

    Protected Overrides Sub Parametre(cmd As SqlCommand)
        cmd.Parameters.AddWithValue("@MODUL", CInt(Modul))
    End Sub

    ''' <summary>
    ''' Sec builds the text and shows the preview before the base picker sets DialogResult, so the
    ''' list stays open until the preview is closed.
    ''' </summary>
    Protected Overrides Sub Sec(Dr As DataRow)
        Yazilacak.Clear()
        Yazilacak.Add(Dr("DZYADI").ToString.Trim & " - " & Kod)
        Yazilacak.Add("")
        ' Each row of the first query gives one "name : value" line per column, then a blank line.
        ' Column names are padded to 20 so the colons line up.
        Dim Alanlar As DataTable = Oku(Dr("DZYSQL1").ToString)
        For Each Satir As DataRow In Alanlar.Rows
            For Each Kolon As DataColumn In Alanlar.Columns
                Yazilacak.Add(Kolon.ColumnName.PadRight(20) & ": " & Yazi(Satir(Kolon)))
            Next
            Yazilacak.Add("")
        Next
        If Dr("DZYSQL2").ToString.Trim <> "" Then
            Dim Kalemler As DataTable = Oku(Dr("DZYSQL2").ToString)
            ' A header of column names comes first, then one line per row. Each cell is cut or
            ' padded to 14 characters and joined with a space, so columns start 15 characters
            ' apart in the fixed-width font.
            Yazilacak.Add(String.Join(" ", Kalemler.Columns.Cast(Of DataColumn).Select(Function(c) Sutun(c.ColumnName))))
            For Each Satir As DataRow In Kalemler.Rows
                Yazilacak.Add(String.Join(" ", Satir.ItemArray.Select(Function(d) Sutun(Yazi(d)))))
            Next
        End If
        ' Without a valid printer the standard preview cannot render, so Onizle draws the pages
        ' itself.
        If Not Belge.PrinterSettings.IsValid Then Onizle() : Exit Sub
        Using Onizleme As New PrintPreviewDialog
            Onizleme.Document = Belge
            Onizleme.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Stand-in for the printer's preview when the host has no printer installed: the pages are drawn
    ''' as A4 images (hundredths of an inch) and shown in a window of their own.
    ''' </summary>
    Private Sub Onizle()
        Dim Sayfalar As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
        ' BeginPrint is not raised on this path, so the print position is reset by hand.
        Sira = 0
        Do
            Dim Resim As New Bitmap(827, 1169)
            Dim Sayfa As PrintPageEventArgs
            Using g = Graphics.FromImage(Resim)
                g.Clear(Color.White)
                ' The margin rectangle runs from 100,100 to 727,1069 inside the 827 x 1169 page,
                ' leaving 100 units on every side.
                Sayfa = New PrintPageEventArgs(g, New Rectangle(100, 100, 627, 969), New Rectangle(0, 0, 827, 1169), Nothing)
                ' Each call draws as many lines as fit and sets HasMorePages; the loop adds one
                ' picture per page until it is False.
                Belge_PrintPage(Belge, Sayfa)
            End Using
            Sayfalar.Controls.Add(New PictureBox With {.Image = Resim, .SizeMode = PictureBoxSizeMode.AutoSize})
            If Not Sayfa.HasMorePages Then Exit Do
        Loop
        Using Onizleme As New Form With {.Text = "Baskı Önizleme", .Size = New Size(900, 700), .StartPosition = FormStartPosition.CenterParent}
            Onizleme.Controls.Add(Sayfalar)
            Onizleme.ShowDialog(Me)
        End Using
    End Sub

    Private Function Oku(Sql As String) As DataTable
        Dim Tablo As New DataTable
        Using Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
            Dim cmd As New SqlCommand(Sql, Baglan)
            ' Both design queries receive the same @KOD, the record code given to the constructor.
            ' Fill opens and closes the connection on its own.
            cmd.Parameters.AddWithValue("@KOD", Kod)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(Tablo)
        End Using
        Return Tablo
    End Function

    Private Function Yazi(Deger As Object) As String
        ' Dates in year 1900 print blank, and decimals print with two places and group separators.
        ' DBNull.ToString gives an empty string.
        If TypeOf Deger Is Date Then Return If(CDate(Deger).Year = 1900, "", CDate(Deger).ToString("dd.MM.yyyy"))
        If TypeOf Deger Is Decimal Then Return CDec(Deger).ToString("N2")
        Return Deger.ToString.Trim
    End Function

    Private Function Sutun(Deger As String) As String
        ' For example, "Miktar" gains 8 trailing spaces, and a 20-character name keeps only its
        ' first 14 characters.
        Return If(Deger.Length > 14, Deger.Substring(0, 14), Deger.PadRight(14))
    End Function

    Private Sub Belge_BeginPrint(sender As Object, e As PrintEventArgs) Handles Belge.BeginPrint
        Sira = 0
    End Sub

    Private Sub Belge_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Belge.PrintPage
        Using Harf As New Font("Courier New", 9)
            Dim y As Single = e.MarginBounds.Top
            ' Lines are drawn while the next one still fits above the bottom margin. With a font
            ' height of 15 and margins from 100 to 1069, 64 lines fit on a page.
            While Sira < Yazilacak.Count AndAlso y + Harf.Height <= e.MarginBounds.Bottom
                e.Graphics.DrawString(Yazilacak(Sira), Harf, Brushes.Black, e.MarginBounds.Left, y)
                y += Harf.Height
                Sira += 1
            End While
        End Using
        ' Another page is requested only while lines remain.
        e.HasMorePages = Sira < Yazilacak.Count
    End Sub
End Class
