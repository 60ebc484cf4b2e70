Imports System.Data.SqlClient
Imports ObredexCommon.Nesneler

''' <summary>
''' Session globals: filled by the program's start before any form is created.
''' </summary>
Public Module Islemler
    ''' <summary>Shared command on an open connection to the company database.</summary>
    Public Command As SqlCommand
    Public SirketName As String = ""
    Public MasterName As String = ""
    Public KulKod As String = ""
    Public KulSevNo As Integer = 0
    Public ApplicationName As String = "JalbeRex"
    Public LayoutPath As String = ""
    Public CalismaTarihi As Date = Today
    ''' <summary>Users of the master database: KULKOD, KULADI.</summary>
    Public DtKullanicilar As New System.Data.DataTable
    Public KulInfo As New KullaniciBilgi
    Public Config As New List(Of ConfigBilgi)
    Public Ozellikler As New KullaniciOzellik
End Module
