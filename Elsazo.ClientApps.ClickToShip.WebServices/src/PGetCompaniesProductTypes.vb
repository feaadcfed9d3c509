' Fetches the list of company product types from the client service and copies each entry into the
' local CompanyProductType business entity, with the outcome reported through a CallResponse. The
' Friend constructor stores the client info. Process then opens a service client, converts the
' returned list and sets the response, and the caller reads CompaniesProducts and CallResponse
' afterwards. Both properties return Nothing until Process has run, because the response object
' and the list are created only there. Any exception is logged and turned into a False result
' carrying the exception message, including the case where the service returns Nothing.
#Region " Imports "

Imports System.ServiceModel.Channels

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.Enumerations
Imports Elsazo.AlbeRel.PackCentral.Contracts

#End Region

Friend Class PGetCompaniesProductTypes : Inherits Elsazo.Core.BaseProcess

#Region " Class Data "

    Private _ClientInfo As BusinessEntities.ClientInfo = Nothing
    Private _CompaniesProducts As List(Of BusinessEntities.CompanyProductType) = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region " Public Data "

    Friend ReadOnly Property CompaniesProducts As List(Of BusinessEntities.CompanyProductType)
        Get
            Return _CompaniesProducts
        End Get
    End Property

    Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Kept private so that outside code must use the constructor that takes client info.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Friend Methods "

    Friend Sub New(ByVal ClientInfo As BusinessEntities.ClientInfo)

        MyBase.New()


        _ClientInfo = ClientInfo

    End Sub

#End Region

#Region " BaseProcess Methods "

    Protected Overrides Sub Process()

        ' A new response is created on each run, so a repeated call to Process never reports an
        ' earlier outcome.
        _CallResponse = New Common.Contracts.CallResponse()
        Try
            Using client As New Elsazo.Core.CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)

                Dim items As List(Of Elsazo.AlbeRel.PackCentral.BusinessEntities.CompanyProductType) = client.Instance.GetCompaniesProducts()
                ' ConvertAll builds a new list of the same length and copies CompanyCode,
                ' Dutiable, ProductGroupCode and ProductTypeCode. If this step throws, the field
                ' keeps whatever value it held before.
                Me._CompaniesProducts = items.ConvertAll(Of BusinessEntities.CompanyProductType)(
                    Function(o) New BusinessEntities.CompanyProductType With
                                    {.CompanyCode = o.CompanyCode,
                                     .Dutiable = o.Dutiable,
                                     .ProductGroupCode = o.ProductGroupCode,
                                     .ProductTypeCode = o.ProductTypeCode})

            End Using

            _CallResponse.Result = True
            _CallResponse.Description = String.Empty

        Catch ex As Exception

            Helpers.LogExceptions("GetCompaniesProductTypes", ex.Message, 6)

            _CallResponse.Result = False
            _CallResponse.Description = ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' No checks are made here, so bad input shows up only as an exception caught in Process.
    ''' </summary>
    Protected Overrides Sub Validate()

    End Sub

#End Region

End Class
