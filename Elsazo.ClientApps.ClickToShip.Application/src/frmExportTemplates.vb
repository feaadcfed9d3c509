' Lets the user list, add, edit and delete the saved export templates of one export type, and pick
' one to export with. The caller must set ExportType before the form loads, because the load
' handler searches templates by that type's integer value. Each refresh reloads _ExportTemplates
' and then rebinds the list box, so a list box index is also an index into _ExportTemplates.
' Choosing Export Data closes the dialog with DialogResult.Yes and leaves the chosen template's ID
' in SelectedExportTemplateID for the caller to read.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework

Public Class frmExportTemplates
#Region " Construtor "

    Public Sub New()
        MyBase.New


        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Attributes "
    Private _ExportType As ExportTypeEnum
    Private _ExportTemplates As List(Of DataEntities.ExportTemplateRecord) = Nothing
    ''' <summary>
    ''' Stays 0 unless Export Data succeeds, so callers should read it only after a Yes result.
    ''' </summary>
    Private _SelectedExportTemplateID As Integer = 0
#End Region

#Region " Properties "
    Public WriteOnly Property ExportType() As ExportTypeEnum
        Set(ByVal Value As ExportTypeEnum)
            _ExportType = Value

        End Set
    End Property

    Public ReadOnly Property SelectedExportTemplateID() As Integer
        Get
            Return _SelectedExportTemplateID
        End Get
    End Property

#End Region

#Region " Private Members "
    Private Sub LoadExportTemplates()
        _ExportTemplates = ExportService.SearchExportTemplates(New SearchOptions("ExportTypeID", CInt(_ExportType)))
    End Sub

    Private Sub BindExportTemplates()
        ' If nothing has been loaded, the list box keeps whatever items it already shows.
        If _ExportTemplates Is Nothing Then Return

        ' Clearing before adding keeps each item's position matched to the record at the same
        ' position in _ExportTemplates.
        lbTemplates.Items.Clear()
        For Each Template As DataEntities.ExportTemplateRecord In _ExportTemplates
            lbTemplates.Items.Add(Template.Name)
        Next
    End Sub
#End Region

#Region " Form Handling "
    Private Sub frmExportTemplates_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadExportTemplates()
        BindExportTemplates()
    End Sub

#End Region

#Region " Button Handling "
    Private Sub btnAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Using frm As New frmExportTemplateSetup
            frm.ExportType = _ExportType
            If frm.ShowDialog(Me) = DialogResult.OK Then
                LoadExportTemplates()
                BindExportTemplates()
            End If
        End Using
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Edit()
    End Sub

    Private Sub Edit()
        If lbTemplates.SelectedIndex = -1 Then Return

        Using frm As New frmExportTemplateSetup
            frm.ExportType = _ExportType
            ' The selected index picks the record directly, which relies on the list box holding
            ' the names in the same order as _ExportTemplates.
            frm.ExportTemplateID = _ExportTemplates(lbTemplates.SelectedIndex).ID
            If frm.ShowDialog(Me) = DialogResult.OK Then
                LoadExportTemplates()
                BindExportTemplates()
            End If
        End Using

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lbTemplates.SelectedIndex = -1 Then Return

        ' Button2 makes No the default answer, so pressing Enter alone does not delete.
        If MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ExportService.DeleteExportTemplate(_ExportTemplates(lbTemplates.SelectedIndex).ID)
        LoadExportTemplates()
        BindExportTemplates()

    End Sub


    Private Sub btnExportData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportData.Click
        If lbTemplates.SelectedIndex = -1 Then
            Helpers.ShowWarningMessage(ResourcesHelper.SelectAnExportTemplateMessage, ResourcesHelper.ClickToShipMessage)
            Return
        End If

        Dim CurrentTemplate As DataEntities.ExportTemplateRecord = _ExportTemplates(lbTemplates.SelectedIndex)

        ' Checked here so the user learns about an unwritable target path before the dialog closes
        ' with this template chosen.
        If ExportService.CanWriteToFile(CurrentTemplate.FileFullPath) = False Then
            Helpers.ShowErrorMessage(String.Format(ResourcesHelper.CTSNoWritePermissionMessage, CurrentTemplate.FileFullPath), ResourcesHelper.ClickToShipMessage)
            Return
        End If

        _SelectedExportTemplateID = CurrentTemplate.ID
        ' Setting DialogResult on a modal form closes it, and the caller sees Yes rather than OK.
        Me.DialogResult = DialogResult.Yes
    End Sub


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


#End Region

#Region " Control Handling "

    ''' <summary>
    ''' Double-clicking a name opens the same edit dialog as the Edit button, with the same
    ''' empty-selection check.
    ''' </summary>
    Private Sub lbTemplates_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbTemplates.DoubleClick
        Edit()
    End Sub
#End Region
End Class
