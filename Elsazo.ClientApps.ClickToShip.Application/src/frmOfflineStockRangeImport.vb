' Imports an offline stock-refresh request pasted as text. OK parses the trimmed text into a
' request and a waybill range, shows an error on the text box when parsing fails or the token
' already exists, and otherwise saves both and closes.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmOfflineStockRangeImport

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Me.ValidateChildren Then

            Dim br As FunctionResponse = Nothing

            Dim req As OfflineRefreshStockRequestRecord = Nothing
            Dim range As WaybillRangeRecord = Nothing

            ' req and range are read only after this reports no errors.
            br = OfflineRefreshStockRequestsService.IsValidOfflineRefreshStockRequest(txtRequest.Text.Trim(), req, range)

            If br.HasErrors Then
                ValidationProvider1.SetError(txtRequest, ResourcesHelper.GetErrorMessages(br.ErrorCodes))
                Return
            End If

            ' A repeated token is rejected, and the dialog stays open for correction.
            If OfflineRefreshStockRequestsService.Exists(req.Token) Then

                ValidationProvider1.SetError(txtRequest, ResourcesHelper.RequestExistsMessage)
                Return

            End If

            OfflineRefreshStockRequestsService.Add(req)
            WaybillRangeService.SaveWaybillRange(range)

            ' Setting DialogResult closes the modal dialog with OK.
            Me.DialogResult = DialogResult.OK

        End If
    End Sub
End Class
