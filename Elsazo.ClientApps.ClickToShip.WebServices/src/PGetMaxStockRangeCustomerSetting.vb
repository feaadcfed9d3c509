' Finds the maximum stock range for the calling client. It looks up the pack registration by the
' client's registration GUID and, when that registration has a nonzero CRM customer ID, reads the
' customer's MaxStockRange setting. The result is exposed through Value, which falls back to 1000
' when the registration or the setting is missing or the setting is not an integer. CallResponse
' reports whether the lookups completed without an exception.
#Region " Imports "

Imports System.ServiceModel.Channels

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.Enumerations
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.PackCentral.Contracts

#End Region

Friend Class PGetMaxStockRangeCustomerSetting : Inherits Elsazo.Core.BaseProcess

#Region " Class Data "

    Private _ClientInfo As BusinessEntities.ClientInfo = Nothing
    Private _Value As Integer = 0
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region " Public Data "

    Friend ReadOnly Property Value As Integer
        Get
            Return _Value
        End Get
    End Property

    Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

#End Region

#Region " Private Methods "

    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Friend Methods "

    Friend Sub New(ByVal ClientInfo As BusinessEntities.ClientInfo, ByVal Value As Integer)

        MyBase.New()

        _ClientInfo = ClientInfo
        _Value = Value

    End Sub

#End Region

#Region " BaseProcess Methods "

    Protected Overrides Sub Process()

        _CallResponse = New Common.Contracts.CallResponse()

        Try
            ' Value is reset at the start of every run, so the number passed to the constructor is
            ' never the result once Process has run. If a later step throws, Value stays 1000 and
            ' the result is False.
            _Value = 1000
            Dim pr As PackRegistrationRecord = Nothing

            Using client As New Elsazo.Core.CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)
                ' A Nothing ClientInfo throws here, and the call is reported as failed.
                pr = client.Instance.GetPackRegistration(_ClientInfo.RegistrationGuid)
            End Using

            ' A CRM customer ID of 0 is treated as having no customer, so the setting lookup is
            ' skipped and Value stays 1000.
            If pr IsNot Nothing AndAlso pr.Regs_CRMCustID <> 0 Then
                Using setClient As New CoreClient(Of ISettingService)(GetType(ISettingService).FullName, Nothing, Nothing)
                    ' The setting is read at the invoices API level, for the client's entity and
                    ' the registration's CRM customer.
                    Dim setting = setClient.Instance.GetCustomerSetting(ApiLevel.Invoices, _ClientInfo.Entity, pr.Regs_CRMCustID, SettingField.MaxStockRange, True)
                    If setting IsNot Nothing Then
                        Dim MaxStockRange As Integer = 0

                        If Not String.IsNullOrEmpty(setting.Value) Then
                            ' For example, "250" sets Value to 250, while an empty or non-numeric
                            ' value such as "abc" keeps 1000. A negative number such as "-5"
                            ' parses and is used as it is.
                            If Integer.TryParse(setting.Value, MaxStockRange) Then
                                _Value = MaxStockRange
                            End If
                        End If
                    End If
                End Using
            End If

            _CallResponse.Result = True
            _CallResponse.Description = String.Empty

        Catch ex As Exception

            Helpers.LogExceptions("GetMaxStockRangeCustomerSetting", ex.Message, 6)

            _CallResponse.Result = False
            _CallResponse.Description = ex.Message

        End Try

    End Sub

    Protected Overrides Sub Validate()

    End Sub

#End Region

End Class
