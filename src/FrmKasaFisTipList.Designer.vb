<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmKasaFisTipList
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewFisTip = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colKASFTNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFTKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKASFTACIKLAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFisTip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.MainView = Me.GridViewFisTip
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewFisTip})
        '
        'GridViewFisTip
        '
        Me.GridViewFisTip.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colKASFTNO, Me.colKASFTKOD, Me.colKASFTACIKLAMA})
        Me.GridViewFisTip.GridControl = Me.GridControl1
        Me.GridViewFisTip.Name = "GridViewFisTip"
        Me.GridViewFisTip.OptionsBehavior.Editable = False
        Me.GridViewFisTip.OptionsView.ShowGroupPanel = False
        '
        'colKASFTNO
        '
        Me.colKASFTNO.Caption = "No"
        Me.colKASFTNO.FieldName = "KASFTNO"
        Me.colKASFTNO.Name = "colKASFTNO"
        Me.colKASFTNO.Visible = True
        Me.colKASFTNO.VisibleIndex = 0
        Me.colKASFTNO.Width = 50
        '
        'colKASFTKOD
        '
        Me.colKASFTKOD.Caption = "Fiş Tipi"
        Me.colKASFTKOD.FieldName = "KASFTKOD"
        Me.colKASFTKOD.Name = "colKASFTKOD"
        Me.colKASFTKOD.Visible = True
        Me.colKASFTKOD.VisibleIndex = 1
        Me.colKASFTKOD.Width = 120
        '
        'colKASFTACIKLAMA
        '
        Me.colKASFTACIKLAMA.Caption = "Açıklama"
        Me.colKASFTACIKLAMA.FieldName = "KASFTACIKLAMA"
        Me.colKASFTACIKLAMA.Name = "colKASFTACIKLAMA"
        Me.colKASFTACIKLAMA.Visible = True
        Me.colKASFTACIKLAMA.VisibleIndex = 2
        Me.colKASFTACIKLAMA.Width = 220
        '
        'FrmKasaFisTipList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.GridControl1)
        Me.Name = "FrmKasaFisTipList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kasa Fiş Tipleri"
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFisTip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewFisTip As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colKASFTNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFTKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKASFTACIKLAMA As DevExpress.XtraGrid.Columns.GridColumn
End Class
