' Reacts to a pending value change in an editor of the import wizard's column-mapping grid and
' keeps dependent fields consistent before the change is accepted. When the focused field lists
' related field IDs, the user is asked to confirm. Confirming a real value clears the related
' fields, confirming an empty or "(none)" value marks the related fields that are required by
' definition as required again, and declining cancels the edit. Two form-level flags remember
' which confirmation was last given so the same prompt is not repeated. Afterwards, edits to the
' notification fields recompute whether the matching receiver or shipper email field is required,
' and each block rebinds the grid with BindColumnsGrid.
Imports System.Text
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

Partial Public Class BaseImportForm
    Inherits System.Windows.Forms.Form

#Region "_Delegates"

    ''' <summary>
    ''' ID of the notify-receiver-upon-receiving field; it is the partner of
    ''' NotifyReceiverUponShippingID, and together they decide whether the receiver email is
    ''' required.
    ''' </summary>
    Private Const NotifyReceiverUponReceivingID As Integer = 56

#End Region

#Region "Properties"


#End Region

#Region "Member Variables"

#End Region

    ''' <summary>
    ''' Runs before the editor's new value is accepted; setting e.Cancel keeps the old value.
    ''' </summary>
    Private Sub Editor_EditValueChanging(sender As Object, e As ChangingEventArgs)

        ' Resolve localized category and field display names by resource key for the prompt text;
        ' the keys are a related definition's FieldCategoryID and ID.
        Dim rmFieldCategories = New System.Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.FieldCategories", GetType(My.Resources.FieldCategories).Assembly)
        Dim rmFieldNames = New System.Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ImportFieldsDisplayNames", GetType(My.Resources.ImportFieldsDisplayNames).Assembly)

        ' The grid's focused row is taken as the field being edited; the cast assumes it is an
        ' ImportFieldDefinitionExtendedRecord.
        Dim importFieldDefinitionExtended = CType(grdvColumns.GetFocusedRow(), ImportFieldDefinitionExtendedRecord)

        If Not String.IsNullOrEmpty(importFieldDefinitionExtended.RelatedFieldsIDs) Then

            ' RelatedFieldsIDs is comma-separated and empty entries are dropped, so "3,,7" yields
            ' the two IDs "3" and "7".
            Dim relatedFields As List(Of String) = importFieldDefinitionExtended.RelatedFieldsIDs.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries).ToList()
            If relatedFields IsNot Nothing AndAlso relatedFields.Count > 0 Then
                ' A Nothing new value skips the whole related-field handling, including the rebind
                ' below.
                If e.NewValue IsNot Nothing Then
                    ' A non-empty value other than "(none)" gives this field a value, which takes
                    ' precedence over its related fields.
                    If Not String.IsNullOrEmpty(e.NewValue) AndAlso e.NewValue <> "(none)" Then
                        ' Prompt only if clearing has not already been confirmed; after a Yes this
                        ' flag stays set until a change to empty or "(none)" is confirmed, which
                        ' resets it.
                        If Not _ShowMessageToClearRelatedFields Then
                            Dim sb As StringBuilder = New StringBuilder
                            sb.AppendLine(String.Format(ResourcesHelper.ImportWizardRelatedFieldsChangeImpactMessage, importFieldDefinitionExtended.DisplayName))
                            sb.AppendLine("")
                            For Each relatedFieldID In relatedFields
                                ' Names come from the base list _ImportFieldDefinitions; IDs with
                                ' no matching definition are left out of the message.
                                Dim relatedFieldDef = _ImportFieldDefinitions.Find(Function(o As ImportFieldDefinitionRecord) o.ID = relatedFieldID)
                                If relatedFieldDef IsNot Nothing Then
                                    sb.AppendLine(String.Format(" - {0} {1}", rmFieldCategories.GetString(relatedFieldDef.FieldCategoryID), rmFieldNames.GetString(relatedFieldDef.ID)))
                                End If
                            Next
                            ' The default button is No, so pressing Enter cancels; cancelling also
                            ' exits before the notification checks below run.
                            If MessageBox.Show(Me, sb.ToString, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                ' Swap the flags so the next clear prompt is suppressed and the
                                ' next request prompt will show.
                                _ShowMessageToClearRelatedFields = True
                                _ShowMessageToRequestRelatedFields = False
                                For i = 0 To _ImportFieldDefinitionsExtended.Count - 1
                                    Dim relatedFieldDef = _ImportFieldDefinitionsExtended(i)
                                    If relatedFields.Contains(relatedFieldDef.ID.ToString()) Then
                                        'Clear related fields if requested
                                        If relatedFieldDef.Required Then
                                            relatedFieldDef.Required = False
                                            relatedFieldDef.Image = Nothing
                                            relatedFieldDef.BackGroundColor = Color.Black
                                        End If
                                        relatedFieldDef.SrcFldName = "(none)"
                                        relatedFieldDef.UserSuppliedValue = Nothing
                                    End If
                                Next
                                ' The edited field's own user-supplied value is emptied as well.
                                importFieldDefinitionExtended.UserSuppliedValue = String.Empty
                            End If
                        End If
                    Else
                        ' Empty or "(none)" removes this field's value, so related fields may need
                        ' values again; only those marked Required in their base definition are
                        ' listed.
                        If Not _ShowMessageToRequestRelatedFields Then
                            Dim sb As StringBuilder = New StringBuilder
                            sb.AppendLine(String.Format(ResourcesHelper.ImportWizardRelatedFieldsChangetoNoneImpactMessage, importFieldDefinitionExtended.DisplayName))
                            sb.AppendLine("")
                            For Each relatedFieldID In relatedFields
                                Dim relatedFieldDef = _ImportFieldDefinitions.Find(Function(o As ImportFieldDefinitionRecord) o.ID = relatedFieldID)
                                If relatedFieldDef IsNot Nothing Then
                                    If relatedFieldDef.Required Then
                                        sb.AppendLine(String.Format(" - {0} {1}", rmFieldCategories.GetString(relatedFieldDef.FieldCategoryID), rmFieldNames.GetString(relatedFieldDef.ID)))
                                    End If
                                End If
                            Next
                            If MessageBox.Show(Me, sb.ToString, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                _ShowMessageToClearRelatedFields = False
                                _ShowMessageToRequestRelatedFields = True
                                For i = 0 To _ImportFieldDefinitionsExtended.Count - 1
                                    Dim relatedFieldDef = _ImportFieldDefinitionsExtended(i)
                                    If relatedFields.Contains(relatedFieldDef.ID.ToString()) Then
                                        'Make related fields required if requested
                                        If _ImportFieldDefinitions.Find(Function(o As ImportFieldDefinitionRecord) o.ID = relatedFieldDef.ID).Required Then
                                            relatedFieldDef.Required = True
                                            relatedFieldDef.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                    ' Rebind so the changed Required, Image and mapping values show; this also
                    ' runs when the prompt was skipped because of a flag.
                    BindColumnsGrid()
                End If
            End If
        End If

        ' Email requirement is recomputed from scratch: reset to optional, then required if either
        ' receiver notification is active. The partner counts as active if mapped to a source
        ' column or given the user value "True". The edited field counts if its new value is
        ' non-empty and not "(none)". Example: setting this field to "(none)" while the partner's
        ' user value is "True" keeps the email required.
        If importFieldDefinitionExtended.ID = NotifyReceiverUponShippingID Then
            Dim emailField = _ImportFieldDefinitionsExtended.Find(Function(o As ImportFieldDefinitionExtendedRecord) o.ID = ReceiverEmailID)
            emailField.Required = False
            emailField.Image = Nothing
            Dim partnerNotification = _ImportFieldDefinitionsExtended.Find(Function(o As ImportFieldDefinitionExtendedRecord) o.ID = NotifyReceiverUponReceivingID)
            If (Not String.IsNullOrEmpty(partnerNotification.SrcFldName) AndAlso partnerNotification.SrcFldName <> "(none)") OrElse (Not String.IsNullOrEmpty(partnerNotification.UserSuppliedValue) AndAlso partnerNotification.UserSuppliedValue = "True") OrElse (Not String.IsNullOrEmpty(e.NewValue) AndAlso e.NewValue <> "(none)") Then
                emailField.Required = True
                emailField.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
            End If
            BindColumnsGrid()
        End If

        ' Mirror of the block above with the partner roles swapped, so either receiver
        ' notification alone keeps ReceiverEmailID required.
        If importFieldDefinitionExtended.ID = NotifyReceiverUponReceivingID Then
            Dim emailField = _ImportFieldDefinitionsExtended.Find(Function(o As ImportFieldDefinitionExtendedRecord) o.ID = ReceiverEmailID)
            emailField.Required = False
            emailField.Image = Nothing
            Dim partnerNotification = _ImportFieldDefinitionsExtended.Find(Function(o As ImportFieldDefinitionExtendedRecord) o.ID = NotifyReceiverUponShippingID)
            If (Not String.IsNullOrEmpty(partnerNotification.SrcFldName) AndAlso partnerNotification.SrcFldName <> "(none)") OrElse (Not String.IsNullOrEmpty(partnerNotification.UserSuppliedValue) AndAlso partnerNotification.UserSuppliedValue = "True") OrElse (Not String.IsNullOrEmpty(e.NewValue) AndAlso e.NewValue <> "(none)") Then
                emailField.Required = True
                emailField.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
            End If
            BindColumnsGrid()
        End If

        ' Same rule for the shipper notifications, driving ShipperEmailID instead of the receiver
        ' email.
        If importFieldDefinitionExtended.ID = NotifyShipperUponShippingID Then
            Dim emailField = _ImportFieldDefinitionsExtended.Find(Function(o As ImportFieldDefinitionExtendedRecord) o.ID = ShipperEmailID)
            emailField.Required = False
            emailField.Image = Nothing
            Dim partnerNotification = _ImportFieldDefinitionsExtended.Find(Function(o As ImportFieldDefinitionExtendedRecord) o.ID = NotifyShipperUponReceivingID)
            If (Not String.IsNullOrEmpty(partnerNotification.SrcFldName) AndAlso partnerNotification.SrcFldName <> "(none)") OrElse (Not String.IsNullOrEmpty(partnerNotification.UserSuppliedValue) AndAlso partnerNotification.UserSuppliedValue = "True") OrElse (Not String.IsNullOrEmpty(e.NewValue) AndAlso e.NewValue <> "(none)") Then
                emailField.Required = True
                emailField.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
            End If
            BindColumnsGrid()
        End If

        ' Mirror of the shipper block above with the partner roles swapped. The edited field is
        ' judged by e.NewValue because its change has not yet been accepted.
        If importFieldDefinitionExtended.ID = NotifyShipperUponReceivingID Then
            Dim emailField = _ImportFieldDefinitionsExtended.Find(Function(o As ImportFieldDefinitionExtendedRecord) o.ID = ShipperEmailID)
            emailField.Required = False
            emailField.Image = Nothing
            Dim partnerNotification = _ImportFieldDefinitionsExtended.Find(Function(o As ImportFieldDefinitionExtendedRecord) o.ID = NotifyShipperUponShippingID)
            If (Not String.IsNullOrEmpty(partnerNotification.SrcFldName) AndAlso partnerNotification.SrcFldName <> "(none)") OrElse (Not String.IsNullOrEmpty(partnerNotification.UserSuppliedValue) AndAlso partnerNotification.UserSuppliedValue = "True") OrElse (Not String.IsNullOrEmpty(e.NewValue) AndAlso e.NewValue <> "(none)") Then
                emailField.Required = True
                emailField.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
            End If
            BindColumnsGrid()
        End If

    End Sub

End Class
