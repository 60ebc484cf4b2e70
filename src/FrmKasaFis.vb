' Declares, for one part of a ribbon form class, the ribbon buttons and editor controls that the
' rest of the class reaches through WithEvents fields, plus a private field typed by
' MdlFisTip.Kasa.
Imports ObredexCARIFORMS
Imports ObredexFORMS
Imports ObredexMUHASEBEFORMS
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data.Eta
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress
Imports System.Net.Mime.MediaTypeNames
Imports System.Data.SqlClient

Partial Public Class FrmKasaFis
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Windows Form Designer tarafından gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of the class bind to these controls' events with a Handles
    ''' clause, and assigning a new control to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents btnSeciliKasaDefteri As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSeciliKarsiKasaDefteri As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtkasfisdovtutar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtkasfisdovkur As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtkasfisad As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtKasFisKarAd As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit

    ''' <summary>
    ''' Dim at class level makes this field private, and it holds its type's default value until
    ''' assigned.
    ''' </summary>
    Dim TipFis As ObredexCommon.Obredex.Data.Eta.Models.MdlFisTip.Kasa

End Class
