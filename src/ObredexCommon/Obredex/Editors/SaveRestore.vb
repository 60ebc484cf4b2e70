Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Namespace Obredex.Editors
    ''' <summary>
    ''' Each user's grid column layouts and splitter positions, one file per control under LayoutPath\KulKod:
    ''' restored by EventObject, saved when the form closes (or, off a form, when the control is disposed).
    ''' </summary>
    Public Class SaveRestore
        Private ReadOnly Klasor As String

        Public Sub New(layoutPath As String, kulKod As String)
            Klasor = If(String.IsNullOrEmpty(layoutPath), "", Path.Combine(layoutPath, kulKod))
        End Sub

        ''' <summary>control: a GridView or a SplitContainerControl; key: the form's name (several controls may share it).</summary>
        Public Sub EventObject(control As Object, key As String)
            If Klasor = "" Then Exit Sub
            Dim Sahip As Control
            Dim Dosya As String
            If TypeOf control Is GridView Then
                Dim View As GridView = control
                Sahip = View.GridControl
                Dosya = Path.Combine(Klasor, key & "_" & View.Name & ".xml")
                If File.Exists(Dosya) Then View.RestoreLayoutFromXml(Dosya)
            ElseIf TypeOf control Is SplitContainerControl Then
                Dim Split As SplitContainerControl = control
                Sahip = Split
                Dosya = Path.Combine(Klasor, key & "_" & Split.Name & ".txt")
                If File.Exists(Dosya) Then Split.SplitterPosition = CInt(File.ReadAllText(Dosya).Trim)
            Else
                Throw New ArgumentException("Düzeni saklanamayan nesne: " & control.GetType.Name)
            End If

            Dim Frm = If(Sahip Is Nothing, Nothing, Sahip.FindForm)
            If Frm IsNot Nothing Then
                AddHandler Frm.FormClosed, Sub(s, e) Sakla(control, Dosya)
            ElseIf Sahip IsNot Nothing Then
                AddHandler Sahip.Disposed, Sub(s, e) Sakla(control, Dosya)
            End If
        End Sub

        Private Sub Sakla(control As Object, dosya As String)
            Try
                Directory.CreateDirectory(Klasor)
                If TypeOf control Is GridView Then
                    CType(control, GridView).SaveLayoutToXml(dosya)
                Else
                    File.WriteAllText(dosya, CType(control, SplitContainerControl).SplitterPosition.ToString)
                End If
            Catch ex As Exception
                Call New Messages().Hata(ex)
            End Try
        End Sub
    End Class
End Namespace
