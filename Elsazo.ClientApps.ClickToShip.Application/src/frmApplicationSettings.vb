' Lets the user view and change the stored application settings in a dialog. On load, the manifest
' report list is bound to its combo box first, so the saved manifest form can then be selected by
' value. The settings record from the settings service is then copied into the checkboxes, the
' copies counter and the email box. The record is kept in a field between load and save, so saving
' updates that same object, or a new one when none was returned. Saving runs control validation,
' copies the control values back, persists them through the settings service and closes the
' dialog, while cancel just closes it.
Imports System.Runtime.InteropServices
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraBars

Public Class frmApplicationSettings

    ''' <summary>
    ''' Holds the record loaded by BindSettings; it stays Nothing when the service returns none, and
    ''' save then creates a fresh record.
    ''' </summary>
    Private _Settings As SystemSettingRecord = Nothing

    Private Sub frmApplicationSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' -- Prepare the user interface
        BindReports()
        ' Must follow BindReports, because selecting the saved manifest form by SelectedValue only
        ' finds a match once the combo box has its data source.
        BindSettings()

        '  -- Assign constraints to the controls using the Validation Provider
        ValidationProvider1.AddHandlers()

    End Sub

    ''' <summary>
    ''' Binds database reports into combo boxes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BindReports()

        ' Get list of reports from those saved in the system database
        cmbManifestForm.DataSource = Elsazo.ClientApps.ClickToShip.Lib.Services.ReportsService.GetReportsList(Elsazo.ClientApps.ClickToShip.Lib.Services.ReportsService.ReportCategory.EODManifest)

    End Sub

    ''' <summary>
    ''' Pulls settings from system reosurces and applies to all controls on the dialog
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BindSettings()

        ' -- Retrieve the system settings
        _Settings = [Lib].Services.SettingsService.GetSettings()

        ' With no stored record, every control keeps its designer default.
        If Not _Settings Is Nothing Then
            With _Settings

                chkbPromptManifesting.Checked = .DisableAutoManifest
                chkbAllowDeletePrintedShipments.Checked = .DeletingPrintedWaybills
                chkbAutoChckUpgrades.Checked = .AutoUpgradeCheck
                chkbManifestPrint.Checked = .ManifestPrintPrompt
                chkbGetLastTrackingUpdate.Checked = .GetLastTrackingUpdate
                chkbAllowEditingCommercialInvoice.Checked = .AllowEditCommInvoice
                chkbSystemSecurity.Checked = .Apply_Security
                chkAutoGenerateCommercialInvoices.Checked = .AutoGenerateCommercialInvoice
                chkAutoGenerateCommercialInvoicesForDOM.Checked = .AutoGenerateCommercialInvoiceForDOM
                chkPromptForCommercialInvoice.Checked = .CommInv_Prompt
                chkConsiderCommercialInvoiceItemsAsWaybillItems.Checked = .ConsiderCommercialItemsAsWaybillItems
                chkImportWayBillItems.Checked = .ImportWayBillItems


                ' Importing waybill items forces the consider option on and disables that
                ' checkbox, so the user cannot clear it while import is loaded as checked.
                If chkImportWayBillItems.Checked Then
                    ' -- If you import, these options are forced by the system
                    chkConsiderCommercialInvoiceItemsAsWaybillItems.Checked = True
                    chkConsiderCommercialInvoiceItemsAsWaybillItems.Enabled = False
                End If

                cmbManifestForm.SelectedValue = .Manifest_Form
                nudManifestCopies.Value = .Manifest_Copies

                txtPrimEmail.Text = .Customer_Email

            End With
        End If

    End Sub

    ''' <summary>
    ''' Persist any changes made by the user to settings
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiSave_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick
        ' If any control fails validation, nothing is copied or saved and the dialog stays open.
        If ValidateChildren() Then

            If _Settings Is Nothing Then _Settings = New SystemSettingRecord()

            With _Settings
                .DisableAutoManifest = chkbPromptManifesting.Checked
                .DeletingPrintedWaybills = chkbAllowDeletePrintedShipments.Checked
                .AutoUpgradeCheck = chkbAutoChckUpgrades.Checked
                .ManifestPrintPrompt = chkbManifestPrint.Checked
                .GetLastTrackingUpdate = chkbGetLastTrackingUpdate.Checked
                .AllowEditCommInvoice = chkbAllowEditingCommercialInvoice.Checked
                .Apply_Security = chkbSystemSecurity.Checked
                .AutoGenerateCommercialInvoice = chkAutoGenerateCommercialInvoices.Checked
                .AutoGenerateCommercialInvoiceForDOM = chkAutoGenerateCommercialInvoicesForDOM.Checked
                .CommInv_Prompt = chkPromptForCommercialInvoice.Checked
                ' Repeats the rule applied on load: with import checked and consider unchecked,
                ' True is still stored.
                .ConsiderCommercialItemsAsWaybillItems = chkImportWayBillItems.Checked OrElse chkConsiderCommercialInvoiceItemsAsWaybillItems.Checked
                .ImportWayBillItems = chkImportWayBillItems.Checked

                .Manifest_Form = CStr(cmbManifestForm.SelectedValue)
                ' CInt rounds the decimal counter value to the nearest even integer on a tie, so
                ' 2.5 becomes 2.
                .Manifest_Copies = CInt(nudManifestCopies.Value)

                .Customer_Email = txtPrimEmail.Text.Trim()

            End With

            ' -- Save changes into the system
            [Lib].Services.SettingsService.SaveSettings(_Settings)

            ' Reached only after SaveSettings returns, so an exception there leaves the dialog
            ' open.
            Close()
        End If
    End Sub

    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        ' Neither _Settings nor the service is touched, so any edits made in the dialog are
        ' discarded.
        Close()
    End Sub


End Class
