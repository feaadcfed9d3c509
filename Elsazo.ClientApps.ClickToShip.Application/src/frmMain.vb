' Declares part of the designer-generated main ribbon form. It holds WithEvents controls for
' ribbon buttons, a language submenu and shipment-tracking layout panels and buttons. It also
' holds private fields for system settings, news, products, printed waybills, search-field
' choices, and tracking requests and results.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Xml.Serialization
Imports Elsazo.ClientApps.ClickToShip.BusinessServices.Modules
Imports Elsazo.ClientApps.ClickToShip.Lib.ApplicationCoreComponets
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataAccess
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports DevExpress.Data
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports VistaDB
Imports VistaDB.Engine
Imports Z.ExtensionMethods


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers bind to these controls through Handles clauses, and
    ''' assigning a new instance to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents bbiQuotations As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiLanguages As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tlpShipmentTrackingHome As TableLayoutPanel
    Friend WithEvents btnTrackShipments As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpTrackByReference As TableLayoutPanel
    Friend WithEvents btnAddQ2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnAddQ1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpTrackByDate As TableLayoutPanel
    Friend WithEvents btnDateRangeTrack As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpTrackFromDate As TableLayoutPanel
    Friend WithEvents tlpTrackToDate As TableLayoutPanel
    Friend WithEvents bbiHomeSOS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiShipmentLogClearManifest As DevExpress.XtraBars.BarButtonItem

	Private _Settings As SystemSettingRecord

    ''' <summary>
    ''' None of these lists has an initializer, so each stays Nothing until code assigns it, and
    ''' reading it earlier throws a NullReferenceException.
    ''' </summary>
    Private _NewsRecords As List(Of NewsRecord)
    ''' <summary>
    ''' Point is a structure, so this starts at (0, 0) rather than Nothing.
    ''' </summary>
    Private _MouseHitPoint As Point
    Private _Products As List(Of ProductRecord)
    Private _PrintedWaybills As List(Of WaybillRecord)
    Private _ShipmentLogSearchFields As List(Of ShipmentLogSearchByItem)
    Private _ShipmentLogPeriodFields As List(Of ShipmentLogSearchFieldPeriod)
    Private _AddressBookSearchByFields As List(Of AddressBookSearchByItem)
    Private _TrackingRequests As List(Of TrackRequestRecord)
    Private _TrackingResults As List(Of TrackResponseRecord)

End Class
