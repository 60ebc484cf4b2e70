' Stand-in for DevExpress XtraPivotGrid for this program: sums the data fields by the row and column fields and shows
' the table (with totals) in a DataGridView.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraPivotGrid
    Public Enum PivotArea
        RowArea
        ColumnArea
        FilterArea
        DataArea
    End Enum

    Public Enum PivotDataProcessingEngine
        [Default]
        Legacy
        Optimized
    End Enum

    Public Class PivotGridFieldAppearances
        Public ReadOnly Property Header As New AppearanceObject
    End Class

    Public Class PivotGridOptionsData
        ''' <summary>
        ''' DataProcessingEngine here and ShowFilterHeaders below are only stored, and nothing in
        ''' this stub reads them, whereas DevExpress uses them to choose the data engine and to show
        ''' the filter header area.
        ''' </summary>
        Public Property DataProcessingEngine As PivotDataProcessingEngine
    End Class

    Public Class PivotGridOptionsView
        Public Property ShowFilterHeaders As Boolean = True
    End Class

    Public Class PivotGridField
        Inherits Component
        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Area As PivotArea = PivotArea.FilterArea
        Public Property AreaIndex As Integer
        Public ReadOnly Property CellFormat As New FormatInfo
        Public ReadOnly Property Appearance As New PivotGridFieldAppearances
    End Class

    Public Class PivotGridFieldCollection
        Inherits List(Of PivotGridField)
    End Class

    Public Class PivotGridControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly g As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .RowHeadersVisible = False, .AutoGenerateColumns = False, .BackgroundColor = SystemColors.Window, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
        Private _ds As Object
        Public ReadOnly Property Fields As New PivotGridFieldCollection
        Public ReadOnly Property OptionsData As New PivotGridOptionsData
        Public ReadOnly Property OptionsView As New PivotGridOptionsView

        Public Sub New()
            Controls.Add(g)
            Size = New Size(400, 200)
        End Sub

        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value : RefreshData()
            End Set
        End Property

        Public Sub RefreshData()
            g.DataSource = Nothing : g.Columns.Clear()
            ' Only a DataTable or DataView is pivoted in this stub, and any other DataSource gives
            ' an empty grid, whereas the DevExpress pivot grid also binds to other list sources.
            Dim dv = If(TypeOf _ds Is DataView, CType(_ds, DataView), If(TypeOf _ds Is DataTable, CType(_ds, DataTable).DefaultView, Nothing))
            If dv Is Nothing Then Return
            Dim sonuc = Hesapla(dv)
            For Each c As DataColumn In sonuc.Columns
                Dim f = CType(c.ExtendedProperties("f"), PivotGridField)
                Dim k As New DataGridViewTextBoxColumn With {.DataPropertyName = c.ColumnName, .HeaderText = c.Caption}
                If f.Area = PivotArea.DataArea Then
                    k.DefaultCellStyle.Format = f.CellFormat.FormatString
                    k.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                g.Columns.Add(k)
            Next
            g.DataSource = sonuc
        End Sub

        ' Row-field values, then per column-field value and data field the sum, then the row totals; last row the grand total.
        Private Function Hesapla(dv As DataView) As DataTable
            Dim tb = dv.Table
            Dim alan = Function(a As PivotArea) Fields.Where(Function(f) f.Area = a AndAlso tb.Columns.Contains(f.FieldName)).OrderBy(Function(f) f.AreaIndex).ToList()
            Dim sat = alan(PivotArea.RowArea), sut = alan(PivotArea.ColumnArea), veri = alan(PivotArea.DataArea)
            Dim anahtar = Function(r As DataRowView, l As List(Of PivotGridField)) l.Select(Function(f) r(f.FieldName)).ToArray()
            Dim kiyas As New AnahtarKiyas
            Dim satirlar As New SortedDictionary(Of Object(), Dictionary(Of String, Decimal))(kiyas)
            Dim sutunlar As New SortedDictionary(Of Object(), String)(kiyas)
            Dim genel As New Dictionary(Of String, Decimal)
            For Each r As DataRowView In dv
                Dim sk = anahtar(r, sat), ck = anahtar(r, sut)
                Dim ckAd = String.Join(" | ", ck.Select(Function(o) Convert.ToString(o)))
                sutunlar(ck) = ckAd
                Dim toplam As Dictionary(Of String, Decimal) = Nothing
                If Not satirlar.TryGetValue(sk, toplam) Then toplam = New Dictionary(Of String, Decimal) : satirlar(sk) = toplam
                ' Each data field is always summed here, skipping DBNull and non-numeric values,
                ' and this stub has no other summary types, unlike DevExpress, where a data field
                ' can also be counted, averaged and so on.
                For Each f In veri
                    Dim v = r(f.FieldName)
                    If IsDBNull(v) OrElse Not IsNumeric(v) Then Continue For
                    For Each k In {ckAd & ChrW(1) & f.FieldName, ChrW(2) & f.FieldName}
                        toplam(k) = If(toplam.ContainsKey(k), toplam(k), 0D) + CDec(v)
                        genel(k) = If(genel.ContainsKey(k), genel(k), 0D) + CDec(v)
                    Next
                Next
            Next
            Dim dt As New DataTable
            Dim ekle = Sub(ad As String, f As PivotGridField, tip As Type)
                           Dim c = dt.Columns.Add("c" & dt.Columns.Count, tip)
                           c.Caption = ad : c.ExtendedProperties("f") = f
                       End Sub
            For Each f In sat
                ekle(If(f.Caption = "", f.FieldName, f.Caption), f, GetType(Object))
            Next
            Dim anahtarlar As New List(Of String)
            For Each ck In sutunlar
                For Each f In veri
                    Dim fad = If(f.Caption = "", f.FieldName, f.Caption)
                    ekle(If(sut.Count = 0, fad, ck.Value & " - " & fad), f, GetType(Decimal))
                    anahtarlar.Add(ck.Value & ChrW(1) & f.FieldName)
                Next
            Next
            If sut.Count > 0 Then
                For Each f In veri
                    ekle("Toplam " & If(f.Caption = "", f.FieldName, f.Caption), f, GetType(Decimal))
                    anahtarlar.Add(ChrW(2) & f.FieldName)
                Next
            End If
            If dt.Columns.Count = 0 Then Return dt
            Dim yaz = Sub(bas As Object(), t As Dictionary(Of String, Decimal))
                          Dim r = dt.NewRow()
                          For i = 0 To bas.Length - 1
                              r(i) = bas(i)
                          Next
                          For i = 0 To anahtarlar.Count - 1
                              r(sat.Count + i) = If(t.ContainsKey(anahtarlar(i)), t(anahtarlar(i)), 0D)
                          Next
                          dt.Rows.Add(r)
                      End Sub
            For Each s In satirlar
                yaz(s.Key, s.Value)
            Next
            If sat.Count > 0 Then yaz(New Object() {"Genel Toplam"}, genel)
            Return dt
        End Function

        Private Class AnahtarKiyas
            Implements IComparer(Of Object())
            Public Function Compare(x As Object(), y As Object()) As Integer Implements IComparer(Of Object()).Compare
                For i = 0 To Math.Min(x.Length, y.Length) - 1
                    Dim a = x(i), b = y(i), s As Integer
                    If IsDBNull(a) OrElse IsDBNull(b) Then
                        s = IsDBNull(b).CompareTo(IsDBNull(a))
                    ElseIf a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then
                        s = CType(a, IComparable).CompareTo(b)
                    Else
                        s = String.CompareOrdinal(Convert.ToString(a), Convert.ToString(b))
                    End If
                    If s <> 0 Then Return s
                Next
                Return x.Length.CompareTo(y.Length)
            End Function
        End Class

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshData()
        End Sub
    End Class
End Namespace
