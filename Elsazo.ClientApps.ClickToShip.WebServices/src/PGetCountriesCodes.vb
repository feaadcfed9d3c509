' Reads all countries from the local data layer and maps each one to a CountryCodeRecord holding
' its code, ISO code and international calling prefix, with the outcome reported in CallResponse.
' The constructor creates both the result list and the response, so CountriesCodes and
' CallResponse are never Nothing after construction. Process adds to that list instead of
' replacing it.
#Region " Imports "

Imports System.ServiceModel.Channels

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Common
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.Enumerations
Imports Elsazo.DbModels.SysData
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.PackCentral.Contracts

#End Region

Friend Class PGetCountriesCodes : Inherits Common.BaseProcess

#Region " Class Data "

    Private _ClientInfo As BusinessEntities.ClientInfo = Nothing
    Private _CountriesCodes As List(Of DataEntities.CountryCodeRecord) = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region " Public Data "

    Friend ReadOnly Property CountriesCodes As List(Of DataEntities.CountryCodeRecord)
        Get
            Return _CountriesCodes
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

    Friend Sub New(ByVal ClientInfo As BusinessEntities.ClientInfo)

        MyBase.New()

        _ClientInfo = ClientInfo
        ' The list is allocated here so Process can AddRange into it, and the property exposes
        ' this same instance.
        _CountriesCodes = New List(Of DataEntities.CountryCodeRecord)
        _CallResponse = New Common.Contracts.CallResponse()

    End Sub

#End Region

#Region " BaseProcess Methods "

    Protected Overrides Sub Process()

        Try

            Using dao As New DAL()
                ' Rows are appended, so running Process twice on one instance would list each
                ' country twice. The source ISOCode is copied into Iso.
                Me.CountriesCodes.AddRange(dao.GetCountries().ConvertAll(Of CountryCodeRecord)(Function(o) New CountryCodeRecord With {.Code = o.Code, .Iso = o.ISOCode, .InternationalCallingPrefix = o.InternationalCallingPrefix}))
            End Using

            _CallResponse.Result = True
            _CallResponse.Description = String.Empty

        Catch ex As Exception

            ' ConvertAll finishes before AddRange runs, so a failure while reading or converting
            ' leaves the list as it was.
            Helpers.LogExceptions("GetAllowedCodCurrencies", ex.Message, 6)

            _CallResponse.Result = False
            _CallResponse.Description = ex.Message

        End Try

    End Sub

    Protected Overrides Sub Validate()

    End Sub

#End Region

End Class
