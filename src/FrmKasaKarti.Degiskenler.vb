' Declares the form's shared helpers and user context as fields initialised from Islemler, and
' supplies its constructor and dispose logic.
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Yetki

Partial Public Class FrmKasaKarti
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)

    ''' <summary>
    ''' These initialisers run on construction, so Islemler's values must be set before the form is
    ''' created.
    ''' </summary>
    Private Msg As New Messages(Islemler.ApplicationName)
    Private KulKod As String = Islemler.KulKod
    Private Export As New Exports()
    Private Komut As New SqlCommand()
    Private bekle As Boolean = False
    Dim Yetki As New ObredexCommon.Obredex.Yetki.Controls(Islemler.KulInfo.KULYETKIKOD, Islemler.Command)

    Dim con As New ObredexCommon.Obredex.Convert

    ''' <summary>
    ''' InitializeComponent builds the designer controls before any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
