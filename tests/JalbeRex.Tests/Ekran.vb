Imports System.Reflection

''' <summary>
''' Answers the modal windows that the code under test opens, from a timer on the test's thread: message
''' boxes get <see cref="Cevap"/> (Yes unless set) and their texts are kept in <see cref="Mesajlar"/>;
''' every other modal form goes to the first of <see cref="Pencereler"/> that takes it (returns True).
''' </summary>
Public Class Ekran
    Implements IDisposable

    Public ReadOnly Mesajlar As New List(Of String)
    Public Cevap As Func(Of String, DialogResult) = Function(m) DialogResult.Yes
    Public ReadOnly Pencereler As New List(Of Func(Of Form, Boolean))
    Private ReadOnly Zaman As New Timer With {.Interval = 50}
    Private ReadOnly Goruldu As New HashSet(Of Form)

    Public Sub New(ParamArray pencere() As Func(Of Form, Boolean))
        Pencereler.AddRange(pencere)
        AddHandler Zaman.Tick, AddressOf Tik
        Zaman.Start()
    End Sub

    Private Sub Tik(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal OrElse Not f.Visible OrElse Goruldu.Contains(f) Then Continue For
            If f.GetType.Name = "MessageBoxForm" Then
                Dim Metin = CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Mesajlar.Add(Metin)
                Goruldu.Add(f)
                f.DialogResult = Cevap(Metin)
            Else
                For Each p In Pencereler
                    If p(f) Then
                        Pencereler.Remove(p)
                        Goruldu.Add(f)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>Lets the forms shown modeless by the code run their Load and pending events.</summary>
    Public Shared Sub Bekle(Optional ms As Integer = 200)
        Dim Son = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < Son
    End Sub

    ''' <summary>The open form of type T that the code showed, or Nothing.</summary>
    Public Shared Function Acik(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).LastOrDefault
    End Function

    ''' <summary>Closes every open form but the fixture's (for the end of a test).</summary>
    Public Shared Sub Kapat()
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Zaman.Dispose()
    End Sub
End Class
