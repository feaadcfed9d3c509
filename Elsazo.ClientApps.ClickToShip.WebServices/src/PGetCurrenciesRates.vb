' Looks up exchange rates for a given date through the local data layer and returns them as
' CurrencyRate entities. The caller passes in a list whose items need only their Code set. Process
' extracts those codes, queries rates for them on the update date, and replaces the list with the
' results. CurrenciesRates therefore points to the caller's input list before Process runs, and to
' a new list built from the query results after a successful run.
#Region " Imports "

Imports System.ServiceModel.Channels

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.Enumerations
Imports Elsazo.AlbeRel.Core.Contracts

#End Region

Friend Class PGetCurrenciesRates : Inherits Elsazo.Core.BaseProcess

#Region " Class Data "

    Private _ClientInfo As BusinessEntities.ClientInfo = Nothing
    Private _UpdateDate As Date
    Private _CurrenciesRates As List(Of BusinessEntities.CurrencyRate) = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region " Public Data "

    Friend ReadOnly Property CurrenciesRates As List(Of BusinessEntities.CurrencyRate)
        Get
            Return _CurrenciesRates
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

    Friend Sub New(ByVal ClientInfo As BusinessEntities.ClientInfo, ByVal UpdateDate As Date, ByVal CurrenciesRates As List(Of BusinessEntities.CurrencyRate))

        MyBase.New()


        _ClientInfo = ClientInfo
        _UpdateDate = UpdateDate
        _CurrenciesRates = CurrenciesRates

    End Sub

#End Region

#Region " BaseProcess Methods "

    Protected Overrides Sub Process()

        _CallResponse = New Common.Contracts.CallResponse()

        Try

            Using dao As New DAL()

                ' Only Code is read from the input items, and any Rate already on them is ignored.
                ' A Nothing input list throws here and is reported as a failed call.
                Dim currencyCodes As List(Of String) = Me._CurrenciesRates.Select(Function(o) o.Code).ToList()

                ' XRate is narrowed to Single through Convert.ToSingle, so each rate keeps only
                ' about seven significant digits. If this step fails, the field still points to
                ' the input list.
                Me._CurrenciesRates = dao.GetCurrenciesRates(currencyCodes, _UpdateDate).ConvertAll(Of BusinessEntities.CurrencyRate)(Function(o) New BusinessEntities.CurrencyRate With {.Code = o.CurrencyCode, .Rate = Convert.ToSingle(o.XRate)})

            End Using

            _CallResponse.Result = True
            _CallResponse.Description = String.Empty

        Catch ex As Exception

            Helpers.LogExceptions("GetCurrenciesRates", ex.Message, 6)

            _CallResponse.Result = False
            _CallResponse.Description = ex.Message

        End Try

    End Sub

    Protected Overrides Sub Validate()

    End Sub

#End Region

End Class
