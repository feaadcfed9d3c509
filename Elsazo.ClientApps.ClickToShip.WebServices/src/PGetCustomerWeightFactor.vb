' Fills in the weight factor for each customer account entry by asking the waybill service, using
' the entry's account number, account entity, product group and product type. The list passed to
' the constructor is updated in place, so the caller sees the new factors through its own
' reference as well as through CustomerAccountsWeightFactors. CallResponse is created when Process
' starts, and its AdditionalData also holds the text of the last factor the service returned. A
' single failed service call stops the loop, and the whole run is reported as failed.
Imports System.ServiceModel.Channels

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.Enumerations
Imports Elsazo.AlbeRel.Alerting.Contracts

Friend Class PGetCustomerWeightFactor
    Inherits Elsazo.Core.BaseProcess

#Region "Class Data"

    Private _CustomerAccountsWeightFactors As List(Of Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.CustomerAccountWeightFactor) = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region "Public Data"
    Friend ReadOnly Property CustomerAccountsWeightFactors As List(Of Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.CustomerAccountWeightFactor)
        Get
            Return _CustomerAccountsWeightFactors
        End Get
    End Property

    Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property
#End Region

#Region "Friend Methods"
    Friend Sub New(ByVal CustomerAccountsWeightFactors As List(Of Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.CustomerAccountWeightFactor))
        MyBase.New()

        Me._CustomerAccountsWeightFactors = CustomerAccountsWeightFactors

    End Sub
#End Region

#Region " BaseProcess Methods "

    Protected Overrides Sub Process()
        _CallResponse = New Common.Contracts.CallResponse()

        Try
            Using client As New Elsazo.Core.CoreClient(Of IWaybillService)(GetType(IWaybillService).FullName, Nothing, Nothing)

                ' Entries processed before a failing lookup keep their updated factors, because
                ' nothing is rolled back.
                For i As Int32 = 0 To Me._CustomerAccountsWeightFactors.Count - 1

                    Dim custAccWF As Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.CustomerAccountWeightFactor = Me.CustomerAccountsWeightFactors.Item(i)
                    Dim weightFactor As WeightFactorEntity = Nothing

                    weightFactor = client.Instance.GetCustomerWeightFactor(custAccWF.AccountNumber, custAccWF.AccountEntity, custAccWF.ProductGroup, custAccWF.ProductType)
                    ' When the service returns Nothing, the entry's existing WeightFactor is left
                    ' unchanged.
                    If Not weightFactor Is Nothing Then
                        custAccWF.WeightFactor = weightFactor.WeightFactor
                        ' This value is overwritten on each hit. For three entries that return
                        ' 1.2, Nothing and 0.8, it ends as the text of 0.8, and it stays unset if
                        ' no lookup returned a factor.
                        _CallResponse.AdditionalData = CStr(weightFactor.WeightFactor)
                    End If

                Next
            End Using

            _CallResponse.Result = True
            _CallResponse.Description = String.Empty

        Catch ex As Exception

            Helpers.LogExceptions("GetCustomerWeightFactor", ex.Message, 6)

            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub

    Protected Overrides Sub Validate()
    End Sub

#End Region

End Class
