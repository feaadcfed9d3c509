' Decides whether the main ribbon form may close, using the list of unmanifested waybills gathered
' once when closing starts. If there are pending waybills and manifesting on close applies, it
' either runs the manifesting dialog straight away or first asks the user. Otherwise it asks the
' user to confirm exiting. The choice is driven by the restart flag, the logged-in user's
' online-manifest permission, the registration-reinitialisation flag and the DisableAutoManifest
' setting.
Imports Elsazo.ClientApps.Lib.Framework
Imports DevExpress.XtraBars
Imports System.Speech.Synthesis
Imports System.Xml.Serialization
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The outcome is given only through e.Cancel: True keeps the form open. Any path that never
    ''' sets it leaves the close to go ahead.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' During a restart no prompt or manifesting runs, so the form closes right away.
        If Not _Restart Then

            ' The list is read once, before any branch, and every later check and prompt uses it.
            ' Its Count is the number shown in the pending-shipments message.
            Dim _UnManifestedWBs As List(Of WaybillRecord) = WaybillService.GetAllUnmanifestedWaybillRecords

            ' With nobody logged in, manifest-on-close applies without any permission check.
            If MainModule.LoggedInUser Is Nothing Then
                ' Both operands of And are evaluated. When _reinitializeRegistration is True this
                ' goes to the Else branch, whose own guard skips the exit prompt, so the form
                ' closes silently.
                If _UnManifestedWBs.Count > 0 And Not _reinitializeRegistration = True Then
                    If _Settings.DisableAutoManifest = False Then
                        ' With auto-manifest enabled the dialog opens without asking first.
                        ' Execute returning True lets the close go ahead, and any other result
                        ' keeps the main form open.
                        Using _FRM As New frmManifestingCallDialog(Me, _UnManifestedWBs, False, "")
                            If _FRM.Execute(True, False) = True Then
                                e.Cancel = False
                            Else
                                e.Cancel = True
                            End If
                        End Using

                    Else
                        ' The count fills the message's placeholder, so 3 pending waybills show
                        ' "3". Only Cancel or Yes is handled: choosing No leaves e.Cancel
                        ' untouched, so the app closes without manifesting.
                        Select Case MessageBox.Show(Me, String.Format(ResourcesHelper.PendingShipmentsManifestationConfirmationMessage, _UnManifestedWBs.Count.ToString),
                                                                                                                              ResourcesHelper.ClickToShipMessage,
                                                                                                                              MessageBoxButtons.YesNoCancel,
                                                                                                                              MessageBoxIcon.Question)
                            Case DialogResult.Cancel
                                e.Cancel = True

                            Case DialogResult.Yes
                                Using frm As New frmManifestingCallDialog(Me, _UnManifestedWBs, False, "")
                                    If frm.Execute(True, False) = True Then
                                        e.Cancel = False
                                    Else
                                        e.Cancel = True
                                    End If
                                End Using

                        End Select

                    End If

                Else
                    If Not _reinitializeRegistration = True Then
                        ' Button2 (No) is the default, so pressing Enter keeps the application
                        ' open and only an explicit Yes lets it close.
                        If System.Windows.Forms.MessageBox.Show(ResourcesHelper.ExitConfirmationMessage, System.Windows.Forms.Application.ProductName,
                                                            MessageBoxButtons.YesNo,
                                                            MessageBoxIcon.Question,
                                                            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                            e.Cancel = True
                        End If
                    End If
                End If
            Else
                ' For a logged-in user, manifest-on-close runs only when the permission record for
                ' online manifesting is Checked. Otherwise the Else branch shows just the plain
                ' exit confirmation.
                If MainModule.LoggedInUser.Permissions.Find(Function(Record) Record.Permission_ID = [Lib].Enums.PermissionEnum.Able_to_manifest_waybills_online).Checked Then ' Manifest on close

                    'Check if there is unmanifested waybills and close window:
                    If _UnManifestedWBs.Count > 0 And Not _reinitializeRegistration = True Then

                        ' This mirrors the no-user branch: with auto-manifest on, the dialog's
                        ' result alone decides whether the form closes.
                        If _Settings.DisableAutoManifest = False Then
                            Using _FRM As New frmManifestingCallDialog(Me, _UnManifestedWBs, False, "")
                                If _FRM.Execute(True, False) = True Then
                                    e.Cancel = False
                                Else
                                    e.Cancel = True
                                End If
                            End Using
                        Else
                            ' Same three-way prompt as before: Cancel aborts the close, Yes runs
                            ' manifesting and lets its result decide, and No exits with the
                            ' waybills still unmanifested.
                            Select Case MessageBox.Show(Me, String.Format(ResourcesHelper.PendingShipmentsManifestationConfirmationMessage, _UnManifestedWBs.Count.ToString),
                                                                                                                                  ResourcesHelper.ClickToShipMessage,
                                                                                                                                  MessageBoxButtons.YesNoCancel,
                                                                                                                                  MessageBoxIcon.Question)
                                Case DialogResult.Cancel
                                    e.Cancel = True

                                Case DialogResult.Yes
                                    Using frm As New frmManifestingCallDialog(Me, _UnManifestedWBs, False, "")
                                        If frm.Execute(True, False) = True Then
                                            e.Cancel = False
                                        Else
                                            e.Cancel = True
                                        End If
                                    End Using

                            End Select

                        End If
                    Else
                        ' Reached when there are no pending waybills or registration is being
                        ' reinitialised. In the reinitialisation case no confirmation is shown.
                        If Not _reinitializeRegistration = True Then
                            If System.Windows.Forms.MessageBox.Show(ResourcesHelper.ExitConfirmationMessage, System.Windows.Forms.Application.ProductName,
                                                            MessageBoxButtons.YesNo,
                                                            MessageBoxIcon.Question,
                                                            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                                e.Cancel = True
                            End If
                        End If
                    End If
                Else
                    ' Users without the online-manifest permission are never offered manifesting,
                    ' even with waybills pending. They get only the exit confirmation, which also
                    ' defaults to No.
                    If Not _reinitializeRegistration = True Then
                        If System.Windows.Forms.MessageBox.Show(ResourcesHelper.ExitConfirmationMessage, System.Windows.Forms.Application.ProductName,
                                                           MessageBoxButtons.YesNo,
                                                           MessageBoxIcon.Question,
                                                           MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                            e.Cancel = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
