' Declares the state of a DevExpress ribbon form: a component container and tooltip, a
' previous-tab index, two flags, cached road-freight settings, client, contact and department
' lists, and stored cancelable validation handlers.
Imports System.ComponentModel

Imports Elsazo.ClientApps.ClickToShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.Helpers

Imports Z.ExtensionMethods


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class ShipmentEntryForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Holds 0 until assigned, as Integer fields default to zero.
    ''' </summary>
    Private TabWaybillEntryPreviousTab As Integer

#Region "Members"

    Private _updatehappened As Boolean
    ''' <summary>
    ''' Both flags start as False until code sets them.
    ''' </summary>
    Private _FirstTime As Boolean

#End Region

#Region "Member classes"

    Private _RoadFreightSettings As List(Of DataEntities.RoadFreightSettingRecord)
    Private _ClientInfo As BusinessEntities.ClientInfo

    ' for now I'm doing this
    Private _ShipperEORIValidationHandler As CancelEventHandler
    Private _ReceiverEORIValidationHandler As CancelEventHandler

    Private _Contacts As List(Of DepartmentContactRecord)
    Private _ShipperDepartments As List(Of BusinessEntities.ShipperDepartment)

    ''' <summary>
    ''' Keeping these CancelEventHandler delegates in fields lets the same instances be detached
    ''' later with RemoveHandler.
    ''' </summary>
    Private _ShortCodeValidationHandler As CancelEventHandler

#End Region

End Class
