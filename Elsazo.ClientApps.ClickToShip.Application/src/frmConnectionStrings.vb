' Edits the stored system settings: the web service address, a secure-connection flag and one of
' three proxy modes. On load the record is fetched and shown, then validation handlers are
' attached. Save and Test each run all control validators and then copy the controls into the
' shared _Settings record. Save then persists the record and closes the form, while Test passes
' the same record to a connectivity dialog.
Imports Elsazo.ClientApps.ClickToShip.[Lib].DataEntities

Public Class frmConnectionStrings
#Region "Variables"
    ''' <summary>
    ''' Loaded once in BindingSettings and changed in place by FillData, so Save and Test both act
    ''' on this one instance.
    ''' </summary>
    Private _Settings As SystemSettingRecord = Nothing
#End Region

#Region "Events"
    Private Sub frmConnectionStrings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindingSettings()
        ValidationProvider1.AddHandlers()
    End Sub

#Region "Binding"
    Private Sub BindingSettings()

        _Settings = [Lib].Services.SettingsService.GetSettings()

        If Not _Settings Is Nothing Then

            chkUseSecureConnection.Checked = _Settings.WebServerSecureConnection
            txtWebServiceURL.Text = _Settings.WebServerName

            txtProxyServer.Enabled = False

            ' Example: with Use_DefaultProxy False and an empty name, rdNoProxy is checked; with a
            ' name, rdDefineProxySettings is checked.
            If ((Not _Settings.Use_DefaultProxy) And (_Settings.Proxy_ServerName Is Nothing Or _Settings.Proxy_ServerName = String.Empty)) Then
                rdNoProxy.Checked = True
            Else
                If _Settings.Use_DefaultProxy Then
                    rdUseMachineDefProxy.Checked = True
                Else
                    rdDefineProxySettings.Checked = True
                    txtProxyServer.Enabled = True
                    txtProxyServer.Text = _Settings.Proxy_ServerName
                End If
            End If
        End If
    End Sub

    Private Sub rdDefineProxySettings_CheckedChanged(sender As Object, e As EventArgs) Handles rdDefineProxySettings.CheckedChanged

        If rdDefineProxySettings.Checked Then
            ' While a custom proxy is chosen, an empty proxy box makes ValidateChildren fail;
            ' unchecking removes that rule and clears any shown error.
            AddHandler txtProxyServer.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        Else
            RemoveHandler txtProxyServer.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ValidationProvider1.SetError(txtProxyServer, String.Empty)
        End If

        txtProxyServer.Enabled = rdDefineProxySettings.Checked
    End Sub

    Private Sub FillData()

        If rdUseMachineDefProxy.Checked Then
            _Settings.Use_DefaultProxy = True
        Else
            _Settings.Use_DefaultProxy = False
        End If

        ' Only the machine-default choice leaves Use_DefaultProxy True, and only the custom choice
        ' keeps a proxy name.
        If rdDefineProxySettings.Checked OrElse rdNoProxy.Checked Then
            _Settings.Use_DefaultProxy = False
        End If

        If rdNoProxy.Checked OrElse rdUseMachineDefProxy.Checked Then
            _Settings.Proxy_ServerName = String.Empty
        Else
            _Settings.Proxy_ServerName = txtProxyServer.Text.Trim()
        End If

        _Settings.WebServerName = txtWebServiceURL.Text.Trim()
        _Settings.WebServerSecureConnection = chkUseSecureConnection.Checked

    End Sub
#End Region

#Region "Ribbon"
    Private Sub bbiSave_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick

        ' FillData runs only after every validator passes, so a failed check leaves _Settings
        ' unchanged.
        If Me.ValidateChildren() Then
            FillData()

            [Lib].Services.SettingsService.SaveSettings(_Settings)

            Close()
        End If
    End Sub

    Private Sub bbiTest_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTest.ItemClick

        If Me.ValidateChildren() Then
            FillData()
            ' The dialog tests the unsaved edits, which stay in _Settings even if the form is
            ' later cancelled.
            Using _TestConnectivity As New frmTestConnectivityCallDialog(Me, _Settings)
                _TestConnectivity.Execute(True, False)
            End Using

        End If
    End Sub

    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick

        Close()

    End Sub
#End Region

#End Region

End Class
