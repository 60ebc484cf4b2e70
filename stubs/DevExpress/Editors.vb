' Stand-in for the DevExpress.XtraEditors editors for this program (replaces the DevExpress WinForms library), built on System.Windows.Forms.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public MustInherit Class BaseEdit
        Inherits Control

        Protected _props As RepositoryItem
        Public Property MenuManager As Object
        Public Property EnterMoveNextControl As Boolean
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
            OzellikAta(YeniOzellik())
        End Sub

        Protected MustOverride Function YeniOzellik() As RepositoryItem

        Friend Sub OzellikAta(p As RepositoryItem)
            If _props IsNot Nothing Then RemoveHandler _props.Degisti, AddressOf OzellikDegisti
            _props = p
            AddHandler _props.Degisti, AddressOf OzellikDegisti
            OzellikDegisti(p, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OzellikDegisti(sender As Object, e As EventArgs)
        End Sub

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _props
            End Get
        End Property

        Public MustOverride Property EditValue As Object

        Protected Sub DegerDegisti()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _props.DegerDegisti(Me)
        End Sub
    End Class

    Public Class TextEdit
        Inherits BaseEdit

        Protected WithEvents box As TextBox
        Protected _value As Object
        Protected _ic As Boolean

        Public Sub New()
            box = New TextBox With {.Dock = DockStyle.Fill, .TabIndex = 100}
            Controls.Add(box)
            Size = New Size(100, 20)
            OzellikDegisti(Nothing, EventArgs.Empty)
        End Sub

        Protected Overrides Function YeniOzellik() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return CType(_props, RepositoryItemTextEdit)
            End Get
        End Property

        Protected Overrides Sub OzellikDegisti(sender As Object, e As EventArgs)
            If box Is Nothing Then Return
            box.ReadOnly = Properties.ReadOnly
            ' A MaxLength of 0 limits the text to 32767 characters here (the TextBox default),
            ' while in DevExpress 0 means no limit.
            box.MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
            box.CharacterCasing = Properties.CharacterCasing
        End Sub

        Public Overrides Property Text As String
            Get
                If box Is Nothing Then Return MyBase.Text
                Return box.Text
            End Get
            Set(value As String)
                If box Is Nothing Then MyBase.Text = value Else box.Text = value
            End Set
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                Dim eski = _value
                _value = Normalle(value)
                _ic = True
                Try
                    box.Text = Goster(_value)
                Finally
                    _ic = False
                End Try
                If Not Object.Equals(eski, _value) Then DegerDegisti()
            End Set
        End Property

        Protected Overridable Function Normalle(value As Object) As Object
            If IsDBNull(value) Then Return Nothing
            Return value
        End Function

        Protected Overridable Function Coz(t As String) As Object
            If Properties.SayisalMaske() Then Return SayiCoz(t)
            Return t
        End Function

        ' A number typed in the culture's format; empty text is no value, other text stays text (a grid refuses it).
        Protected Shared Function SayiCoz(t As String) As Object
            Dim d As Decimal
            If Decimal.TryParse(t, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return d
            If t.Trim = "" Then Return Nothing
            Return t
        End Function

        Protected Overridable Function Goster(value As Object) As String
            If value Is Nothing Then Return ""
            Return Properties.GetDisplayText(value)
        End Function

        Private Sub box_TextChanged(sender As Object, e As EventArgs) Handles box.TextChanged
            If Not _ic Then
                Dim eski = _value
                _value = Coz(box.Text)
                If Not Object.Equals(eski, _value) Then DegerDegisti()
            End If
            OnTextChanged(e)
        End Sub

        Private Sub box_KeyDown(sender As Object, e As KeyEventArgs) Handles box.KeyDown
            OnKeyDown(e)
            If e.Handled Then Return
            If TusIsle(e.KeyData) Then
                e.Handled = True
            ElseIf e.KeyData = Keys.Enter AndAlso EnterMoveNextControl AndAlso box.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                Dim f = FindForm()
                If f IsNot Nothing Then f.SelectNextControl(box, True, True, True, True)
            End If
        End Sub

        Protected Overridable Function TusIsle(tus As Keys) As Boolean
            Return False
        End Function

        Private Sub box_KeyPress(sender As Object, e As KeyPressEventArgs) Handles box.KeyPress
            If e.KeyChar = ChrW(13) AndAlso EnterMoveNextControl Then e.Handled = True
            OnKeyPress(e)
        End Sub

        Private Sub box_KeyUp(sender As Object, e As KeyEventArgs) Handles box.KeyUp
            OnKeyUp(e)
        End Sub

        Private Sub box_MouseClick(sender As Object, e As MouseEventArgs) Handles box.MouseClick
            OnClick(e)
        End Sub

        Private Sub box_DoubleClick(sender As Object, e As EventArgs) Handles box.DoubleClick
            OnDoubleClick(e)
        End Sub

        Private Sub box_Leave(sender As Object, e As EventArgs) Handles box.Leave
            If Properties.SayisalMaske() AndAlso TypeOf _value Is Decimal Then
                _ic = True
                box.Text = Goster(_value)
                _ic = False
            End If
        End Sub

        Public Shadows Function Focus() As Boolean
            Return box.Focus()
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            box.Focus()
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            box.BackColor = If(BackColor.A < 255, SystemColors.Window, BackColor)
        End Sub

        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            box.ForeColor = ForeColor
        End Sub
    End Class

    Public Class ButtonEdit
        Inherits TextEdit

        Private _imza As String
        Public Event ButtonClick As ButtonPressedEventHandler

        Protected Overrides Function YeniOzellik() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(_props, RepositoryItemButtonEdit)
            End Get
        End Property

        Protected Overrides Sub OzellikDegisti(sender As Object, e As EventArgs)
            MyBase.OzellikDegisti(sender, e)
            If box Is Nothing Then Return
            Dim imza = String.Join("|", Properties.Buttons.Select(Function(b) b.Kind & b.Caption & b.Visible & b.Enabled & b.Width))
            If imza = _imza Then Return
            _imza = imza
            For Each c In Controls.OfType(Of Button).ToList
                Controls.Remove(c)
                c.Dispose()
            Next
            For Each b In Properties.Buttons
                If Not b.Visible Then Continue For
                Dim d As New Button With {.Text = b.Yazi, .Width = If(b.Width > 0, b.Width, 20), .Dock = If(b.IsLeft, DockStyle.Left, DockStyle.Right),
                    .Enabled = b.Enabled, .TabStop = False, .Tag = b, .Padding = Padding.Empty, .Font = New Font(FontFamily.GenericSansSerif, 7)}
                If b.Yazi = "" Then d.Image = b.ImageOptions.Image
                AddHandler d.Click, Sub(s, a) DugmeTikla(CType(CType(s, Button).Tag, EditorButton))
                Controls.Add(d)
            Next
            box.BringToFront()
        End Sub

        Protected Overridable Sub DugmeTikla(b As EditorButton)
            If Not Enabled Then Return
            Dim e As New ButtonPressedEventArgs(b)
            RaiseEvent ButtonClick(Me, e)
            Properties.DugmeTiklandi(Me, e)
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            For Each b In Properties.Buttons
                If b.Shortcut IsNot Nothing AndAlso b.Shortcut.Key <> Keys.None AndAlso b.Shortcut.Key = keyData AndAlso b.Visible AndAlso b.Enabled Then
                    DugmeTikla(b)
                    Return True
                End If
            Next
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    ''' <summary>
    ''' No calculator drop-down is shown in this stub: the button only raises ButtonClick, and typed
    ''' text is turned into a Decimal by SayiCoz. The DevExpress CalcEdit opens a calculator popup.
    ''' </summary>
    Public Class CalcEdit
        Inherits ButtonEdit

        Protected Overrides Function YeniOzellik() As RepositoryItem
            Return New RepositoryItemCalcEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return CType(_props, RepositoryItemCalcEdit)
            End Get
        End Property

        Protected Overrides Function Coz(t As String) As Object
            Return SayiCoz(t)
        End Function

        Protected Overrides Function Normalle(value As Object) As Object
            If TypeOf value Is String Then Return Coz(CStr(value))
            Return MyBase.Normalle(value)
        End Function
    End Class

    ' Editors with a drop-down: the first button, a Combo/DropDown button, F4 or Alt+Down open it.
    Public MustInherit Class PopupEdit
        Inherits ButtonEdit

        Protected ReadOnly Acilir As New AcilirPencere With {.Padding = Padding.Empty, .Sahip = Me}

        ' Under Mono an open drop-down takes the keys: they come back to the editor here.
        Protected Class AcilirPencere
            Inherits ToolStripDropDown
            Friend Sahip As PopupEdit
            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
                Return Sahip.AcikTus(keyData) OrElse MyBase.ProcessCmdKey(msg, keyData)
            End Function

            ' Closes as Esc does, so that Mono also ends its keyboard capture.
            Friend Sub Bitir()
                ProcessDialogKey(Keys.Escape)
                If Visible Then Close()
            End Sub
        End Class

        Protected MustOverride Function AcilirIcerik() As Control

        Protected Sub Ac()
            If Properties.ReadOnly OrElse Not Enabled Then Return
            Acilir.Items.Clear()
            Dim c = AcilirIcerik()
            Acilir.Items.Add(New ToolStripControlHost(c) With {.AutoSize = False, .Size = c.Size, .Margin = Padding.Empty, .Padding = Padding.Empty})
            Acilir.Show(Me, New Point(0, Height))
        End Sub

        Protected Sub Kapat()
            Acilir.Bitir()
            box.Focus()
        End Sub

        Protected Overrides Sub DugmeTikla(b As EditorButton)
            MyBase.DugmeTikla(b)
            If b.Index = 0 OrElse b.Kind = ButtonPredefines.Combo OrElse b.Kind = ButtonPredefines.DropDown Then Ac()
        End Sub

        Friend Function AcikTus(keyData As Keys) As Boolean
            If Not Acilir.Visible Then Return False
            Select Case keyData
                Case Keys.Enter, Keys.Escape
                    If keyData = Keys.Enter Then Sec()
                    Kapat()
                Case Keys.Up, Keys.Down
                    Gez(If(keyData = Keys.Up, -1, 1))
                Case Else
                    Return False
            End Select
            Return True
        End Function

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Return AcikTus(keyData) OrElse MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected MustOverride Sub Sec()

        Protected Overridable Sub Gez(adim As Integer)
        End Sub

        Protected Overrides Function TusIsle(tus As Keys) As Boolean
            If tus = Keys.F4 OrElse tus = (Keys.Alt Or Keys.Down) Then
                Ac()
                Return True
            End If
            Return False
        End Function
    End Class

    Public Class DateEdit
        Inherits PopupEdit

        Protected Overrides Function YeniOzellik() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return CType(_props, RepositoryItemDateEdit)
            End Get
        End Property

        Protected Overrides Function Normalle(value As Object) As Object
            Return RepositoryItemDateEdit.Tarih(value)
        End Function

        Protected Overrides Function Coz(t As String) As Object
            Return RepositoryItemDateEdit.Tarih(t)
        End Function

        Private _takvim As MonthCalendar

        Protected Overrides Function AcilirIcerik() As Control
            _takvim = New MonthCalendar With {.MaxSelectionCount = 1}
            If TypeOf _value Is Date Then _takvim.SetDate(CDate(_value))
            AddHandler _takvim.DateSelected, Sub(s, a)
                                                 Sec()
                                                 Kapat()
                                             End Sub
            Dim p As New Panel With {.Size = New Size(250, 205)}
            _takvim.Dock = DockStyle.Fill
            p.Controls.Add(_takvim)
            Return p
        End Function

        Protected Overrides Sub Sec()
            EditValue = _takvim.SelectionStart.Date
        End Sub
    End Class

    Public Class LookUpEdit
        Inherits PopupEdit

        Public Sub New()
            ' The text box is kept read-only, so a value can only be picked from the list; the
            ' DevExpress LookUpEdit by default also lets the user type to search the list.
            box.ReadOnly = True
            box.BackColor = SystemColors.Window
        End Sub

        Protected Overrides Function YeniOzellik() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return CType(_props, RepositoryItemLookUpEdit)
            End Get
        End Property

        Protected Overrides Sub OzellikDegisti(sender As Object, e As EventArgs)
            MyBase.OzellikDegisti(sender, e)
            If box Is Nothing Then Return
            box.ReadOnly = True
            _ic = True
            box.Text = Goster(_value)
            _ic = False
        End Sub

        Protected Overrides Function Coz(t As String) As Object
            Dim dv = Properties.Satirlar()
            If dv IsNot Nothing Then
                For Each r As DataRowView In dv
                    If Convert.ToString(Properties.Alan(r, Properties.DisplayMember)) = t Then Return Properties.Alan(r, Properties.ValueMember)
                Next
            End If
            Return _value
        End Function

        Protected Overrides Function Goster(value As Object) As String
            Return Properties.GetDisplayText(value)
        End Function

        Private Sub box_Click(sender As Object, e As EventArgs) Handles box.Click
            Ac()
        End Sub

        Protected Overrides Function AcilirIcerik() As Control
            Dim liste As New ListBox With {.Width = Math.Max(Width, 120), .IntegralHeight = False}
            Dim dv = Properties.Satirlar()
            Dim degerler As New List(Of Object)
            If dv IsNot Nothing Then
                For Each r As DataRowView In dv
                    liste.Items.Add(Convert.ToString(Properties.Alan(r, Properties.DisplayMember)))
                    degerler.Add(Properties.Alan(r, Properties.ValueMember))
                    If _value IsNot Nothing AndAlso Convert.ToString(degerler.Last) = _value.ToString Then liste.SelectedIndex = liste.Items.Count - 1
                Next
            End If
            ' At most 12 rows are shown before the list scrolls, with one row kept for an empty
            ' list (3 rows give 3 × ItemHeight + 6 pixels); DevExpress sizes its list by
            ' DropDownRows, which defaults to 7.
            liste.Height = Math.Min(Math.Max(liste.Items.Count, 1), 12) * liste.ItemHeight + 6
            AddHandler liste.MouseClick, Sub(s, a)
                                             Sec()
                                             Kapat()
                                         End Sub
            _liste = liste
            _degerler = degerler
            Return liste
        End Function

        Private _liste As ListBox
        Private _degerler As List(Of Object)

        Protected Overrides Sub Sec()
            If _liste.SelectedIndex >= 0 Then EditValue = _degerler(_liste.SelectedIndex)
        End Sub

        Protected Overrides Sub Gez(adim As Integer)
            _liste.SelectedIndex = Math.Max(0, Math.Min(_liste.Items.Count - 1, _liste.SelectedIndex + adim))
        End Sub
    End Class

    Public Class CheckEdit
        Inherits BaseEdit

        Private WithEvents chk As CheckBox

        Public Sub New()
            chk = New CheckBox With {.Dock = DockStyle.Fill}
            Controls.Add(chk)
            Size = New Size(75, 20)
            OzellikDegisti(Nothing, EventArgs.Empty)
        End Sub

        Protected Overrides Function YeniOzellik() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return CType(_props, RepositoryItemCheckEdit)
            End Get
        End Property

        Protected Overrides Sub OzellikDegisti(sender As Object, e As EventArgs)
            If chk Is Nothing Then Return
            chk.Text = Properties.Caption
            chk.AutoCheck = Not Properties.ReadOnly
        End Sub

        Public Property Checked As Boolean
            Get
                Return chk.Checked
            End Get
            Set(value As Boolean)
                chk.Checked = value
            End Set
        End Property

        ''' <summary>
        ''' The getter always returns a Boolean, and Nothing or DBNull set the box unchecked. The
        ''' DevExpress CheckEdit instead maps values through ValueChecked, ValueUnchecked and
        ''' ValueGrayed and can show a grayed state.
        ''' </summary>
        Public Overrides Property EditValue As Object
            Get
                Return chk.Checked
            End Get
            Set(value As Object)
                chk.Checked = value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value)
            End Set
        End Property

        Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chk.CheckedChanged
            DegerDegisti()
        End Sub

        Private Sub chk_KeyDown(sender As Object, e As KeyEventArgs) Handles chk.KeyDown
            OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyData = Keys.Enter AndAlso EnterMoveNextControl Then FindForm()?.SelectNextControl(chk, True, True, True, True)
        End Sub

        Public Shadows Function Focus() As Boolean
            Return chk.Focus()
        End Function
    End Class

    Public Class LabelControl
        Inherits Label

        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    Public Class GroupCaptionImageOptions
        Public Property Image As Image
    End Class

    Public Class GroupControl
        Inherits Panel
        Implements ISupportInitialize

        Private _showCaption As Boolean = True
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New Utils.AppearanceObject
        Public ReadOnly Property CaptionImageOptions As New GroupCaptionImageOptions
        Public Property GroupStyle As Utils.GroupStyle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            Padding = New Padding(2, 22, 2, 2)
        End Sub

        Public Property ShowCaption As Boolean
            Get
                Return _showCaption
            End Get
            Set(value As Boolean)
                _showCaption = value
                Padding = If(value, New Padding(2, 22, 2, 2), New Padding(2))
                Invalidate()
            End Set
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Only the border, the caption strip and the bold Text are drawn; CaptionImageOptions,
        ''' Appearance, AppearanceCaption and GroupStyle have no effect here. DevExpress draws the
        ''' caption image and applies these appearances.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
            If Not _showCaption Then Return
            Dim cap As New Rectangle(1, 1, Width - 2, 20)
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, cap)
            e.Graphics.DrawLine(SystemPens.ControlDark, 1, 21, Width - 2, 21)
            Using f As New Font(Font, FontStyle.Bold)
                TextRenderer.DrawText(e.Graphics, Text, f, New Rectangle(6, 1, Width - 10, 20), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private _border As BorderStyles

        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                ' Every BorderStyles value other than NoBorder gives the same single-line border
                ' here, whereas DevExpress draws styles such as Simple, Flat and Style3D
                ' differently.
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SplitGroupPanel
        Inherits Panel
        Implements ISupportInitialize

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Two panels with a movable splitter; Horizontal = side by side, SplitterPosition = size of Panel1.
    Public Class SplitContainerControl
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Panel1 As New SplitGroupPanel
        Public ReadOnly Property Panel2 As New SplitGroupPanel
        Private ReadOnly _ayirici As New Splitter With {.Width = 5, .Height = 5}
        Private _horizontal As Boolean = True

        Public Sub New()
            Panel2.Dock = DockStyle.Fill
            Controls.Add(Panel2)
            Controls.Add(_ayirici)
            Controls.Add(Panel1)
            Yerlestir(200)
        End Sub

        Public Property Horizontal As Boolean
            Get
                Return _horizontal
            End Get
            Set(value As Boolean)
                Dim p = SplitterPosition
                _horizontal = value
                Yerlestir(p)
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return If(_horizontal, Panel1.Width, Panel1.Height)
            End Get
            Set(value As Integer)
                If _horizontal Then Panel1.Width = value Else Panel1.Height = value
            End Set
        End Property

        Private Sub Yerlestir(p As Integer)
            Panel1.Dock = If(_horizontal, DockStyle.Left, DockStyle.Top)
            _ayirici.Dock = Panel1.Dock
            SplitterPosition = p
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FormIconOptions
        Public Property Icon As Icon
        Public Property Image As Image
    End Class

    ' A Form; bar item shortcuts of the form's bar managers and ribbon are dispatched in ProcessCmdKey.
    Public Class XtraForm
        Inherits Form

        Friend ReadOnly KisayolKaynaklari As New List(Of IEnumerable(Of XtraBars.BarItem))
        ''' <summary>
        ''' IconOptions and Appearance are only stored: the form's Icon is not taken from
        ''' IconOptions.Icon here, as it is in DevExpress.
        ''' </summary>
        Public ReadOnly Property IconOptions As New FormIconOptions
        Public ReadOnly Property Appearance As New Utils.AppearanceObject

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            For Each kaynak In KisayolKaynaklari
                For Each it In kaynak
                    If it.KisayolMu(keyData) Then
                        it.PerformClick()
                        Return True
                    End If
                Next
            Next
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

End Namespace
