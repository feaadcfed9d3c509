' Validates the source-selection step of the import form and keeps the loaded template in step
' with what the user picks. Most handlers follow one pattern: on failure they put a message on
' ValidationProvider1 and set e.Cancel, so focus cannot leave the control. The handlers share form
' state with the rest of the class: _FullTemplateRecord, _Templates, _ImportPlugin,
' _SelectedPlugin and _ImportFieldDefinitionsExtended. Template deletion reloads and rebinds the
' template list. The grid checkbox handler changes which email column is required and then rebinds
' the columns grid.
Imports System.Speech
Imports System.Speech.Synthesis
Imports ClickToShipLib
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraEditors.Mask
Imports Helpers.Net

Partial Public Class BaseImportForm
    Inherits Form

    Private Sub lstTables_SelectedIndexChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lstTables.SelectedIndexChanging
        ' Prompts only when a template is selected and a table other than its set SourceTableName
        ' is picked, so reselecting the saved table on entering the page asks nothing. Yes drops the
        ' template's conditions and details. No cancels the table change.
        If Not lstTemplates.SelectedIndex = -1 AndAlso Not String.IsNullOrEmpty(_FullTemplateRecord.Template.SourceTableName) AndAlso lstTables.SelectedIndex <> -1 AndAlso CStr(lstTables.SelectedItem) <> _FullTemplateRecord.Template.SourceTableName Then
            If MessageBox.Show(Me, ResourcesHelper.DataTableChangeMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' New empty lists replace the old ones, so conditions and details built for the
                ' previous table's columns are dropped before the new table is used.
                _FullTemplateRecord.Conditions = New List(Of TemplateConditionRecord)
                _FullTemplateRecord.Details = New List(Of TemplateDetailRecord)
            Else
                ' Cancelling the change keeps the previously selected table, so the template and
                ' the table stay matched.
                e.Cancel = True
            End If
        End If
    End Sub


    Private Sub lstDataSources_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lstDataSources.Validating
        ' An empty selection fails before any plugin check runs.
        If lstDataSources.SelectedIndex = -1 Then
            ValidationProvider1.SetError(sender, ResourcesHelper.RequiredToBeSelectedMessage)
            e.Cancel = True
            Return
        End If

        ' The match is case-insensitive on both sides: a plugin whose name contains OUTLOOK fails
        ' validation while any running process name contains OUTLOOK, and the scan stops at the
        ' first hit.
        If _SelectedPlugin.Name.ToUpper.Contains("OUTLOOK") Then
            Dim runningProcesses = Process.GetProcesses()
            For Each pr As Process In runningProcesses
                If pr.ProcessName.ToUpper.Contains("OUTLOOK") Then
                    ValidationProvider1.SetError(sender, ResourcesHelper.CloseOutlookMessage)
                    e.Cancel = True
                    Return
                End If
            Next
        End If
    End Sub

    Private Sub lstTables_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lstTables.Validating
        If lstTables.SelectedIndex = -1 Then
            ValidationProvider1.SetError(sender, ResourcesHelper.RequiredToBeSelectedMessage)
            e.Cancel = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Checking the box adds RequireToBeFilled to the name box's Validating event, and unchecking
    ''' removes it. Each removal therefore undoes one earlier addition.
    ''' </summary>
    Private Sub chkbTemplate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkbTemplate.CheckedChanged
        If chkbTemplate.Checked Then
            txtTemplateName.Enabled = True
            AddHandler txtTemplateName.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        Else
            txtTemplateName.Enabled = False
            RemoveHandler txtTemplateName.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ' Clearing the error stops a message from staying on a box that is now disabled and no
            ' longer required.
            ValidationProvider1.SetError(txtTemplateName, String.Empty)
        End If
    End Sub

    Private Sub txtServerName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtServerName.Validating
        ' The text is trimmed, so a name of spaces only counts as empty.
        If String.IsNullOrEmpty(txtServerName.Text.Trim()) Then
            ValidationProvider1.SetError(sender, ResourcesHelper.RequiredFieldMessage)
            e.Cancel = True
        Else
            ' The trimmed name is pushed into the plugin before TestConnection, so the test uses
            ' the value just typed.
            _ImportPlugin.SetProperty("ServerName", txtServerName.Text.Trim())
            If _ImportPlugin.TestConnection = False Then
                ValidationProvider1.SetError(sender, ResourcesHelper.ErrorConnectingToServerMessage)
                e.Cancel = True
            Else
                ' A passing test clears any earlier error and lets focus move on.
                ValidationProvider1.SetError(sender, String.Empty)
                e.Cancel = False
            End If
        End If
    End Sub

    Private Sub cmTemplatesDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmTemplatesDelete.Click
        ' The menu command does nothing when no template is selected.
        If lstTemplates.SelectedIndex <> -1 Then
            DeleteTemplate()
        End If
    End Sub

    Private Sub DeleteTemplate()
        ' The default button is No, so pressing Enter does not delete. The ID is looked up by list
        ' position, which relies on lstTemplates being bound in the same order as _Templates.
        If MessageBox.Show(ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ImportingService.DeleteTemplate(_Templates(lstTemplates.SelectedIndex).ID)
            ' The templates are reloaded first and then rebound, so the deleted entry disappears
            ' from the list.
            LoadTemplates()
            BindTemplates()
        End If
    End Sub


    Private Sub repCheckBox_QueryValueByCheckState(sender As Object, e As DevExpress.XtraEditors.Controls.QueryValueByCheckStateEventArgs) Handles repCheckBox.QueryValueByCheckState
        ' The focused row is taken to be the row whose checkbox changed, and e.CheckState holds
        ' its new state.
        Dim mf = CType(grdvColumns.GetFocusedRow(), ImportFieldDefinitionExtendedRecord)
        Dim IsCheck = e.CheckState = CheckState.Checked
        ' Each notification flag has a partner flag for the same party. That party's email field
        ' is required when the clicked box is being checked or when the partner is active.
        ' Example: if NotifyReceiverUponShipping is unchecked but NotifyReceiverUponReceiving is
        ' mapped to a source column, ReceiverEmail stays required. If the partner is unmapped and
        ' has no value, the email field becomes optional and its arrow image is cleared.
        If mf.ID = NotifyReceiverUponShippingID Then
            Dim ReceiverEmailFld = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = ReceiverEmailID)
            ReceiverEmailFld.Required = False
            ReceiverEmailFld.Image = Nothing

            Dim PartnerNotification = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = NotifyReceiverUponReceivingID)
            ' AndAlso binds tighter than OrElse. The test therefore reads: the partner is mapped
            ' to something other than "(none)", or the partner's value is "True", or this box is
            ' being checked.
            If Not String.IsNullOrEmpty(PartnerNotification.SrcFldName) AndAlso Not PartnerNotification.SrcFldName = "(none)" OrElse (Not String.IsNullOrEmpty(PartnerNotification.UserSuppliedValue) AndAlso PartnerNotification.UserSuppliedValue = "True") OrElse IsCheck.Equals(True) Then
                ReceiverEmailFld.Required = True
                ReceiverEmailFld.Image = My.Resources.Green_Arrow_Right_16_n_p
            End If
            ' Rebinding shows the changed Required flag and image in the grid.
            BindColumnsGrid()

        End If
        If mf.ID = NotifyReceiverUponReceivingID Then
            Dim ReceiverEmailFld = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = ReceiverEmailID)
            ReceiverEmailFld.Required = False
            ReceiverEmailFld.Image = Nothing

            Dim PartnerNotification = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = NotifyReceiverUponShippingID)
            If Not String.IsNullOrEmpty(PartnerNotification.SrcFldName) AndAlso Not PartnerNotification.SrcFldName = "(none)" OrElse (Not String.IsNullOrEmpty(PartnerNotification.UserSuppliedValue) AndAlso PartnerNotification.UserSuppliedValue = "True") OrElse IsCheck.Equals(True) Then
                ReceiverEmailFld.Required = True
                ReceiverEmailFld.Image = My.Resources.Green_Arrow_Right_16_n_p
            End If
            BindColumnsGrid()

        End If
        ' The same rule applies to the shipper email field, using the two shipper notification
        ' flags.
        If mf.ID = NotifyShipperUponShippingID Then
            Dim ShipEmailFld = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = ShipperEmailID)
            ShipEmailFld.Required = False
            ShipEmailFld.Image = Nothing
            Dim PartnerNotification = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = NotifyShipperUponReceivingID)

            If Not String.IsNullOrEmpty(PartnerNotification.SrcFldName) AndAlso Not PartnerNotification.SrcFldName = "(none)" OrElse (Not String.IsNullOrEmpty(PartnerNotification.UserSuppliedValue) AndAlso PartnerNotification.UserSuppliedValue = "True") OrElse IsCheck.Equals(True) Then
                ShipEmailFld.Required = True
                ShipEmailFld.Image = My.Resources.Green_Arrow_Right_16_n_p
            End If
            BindColumnsGrid()

        End If
        If mf.ID = NotifyShipperUponReceivingID Then
            Dim ShipEmailFld = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = ShipperEmailID)
            ShipEmailFld.Required = False
            ShipEmailFld.Image = Nothing

            Dim PartnerNotification = _ImportFieldDefinitionsExtended.Find(Function(o) o.ID = NotifyShipperUponShippingID)

            If Not String.IsNullOrEmpty(PartnerNotification.SrcFldName) AndAlso Not PartnerNotification.SrcFldName = "(none)" OrElse (Not String.IsNullOrEmpty(PartnerNotification.UserSuppliedValue) AndAlso PartnerNotification.UserSuppliedValue = "True") OrElse IsCheck.Equals(True) Then
                ShipEmailFld.Required = True
                ShipEmailFld.Image = My.Resources.Green_Arrow_Right_16_n_p
            End If

            BindColumnsGrid()

        End If

    End Sub



End Class
