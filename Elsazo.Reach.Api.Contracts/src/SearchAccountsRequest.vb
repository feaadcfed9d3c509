' Paged account search request: SearchOptions holds the criteria and PageIndex and PageSize pick
' the page. AccountDetailEnums lists SearchAccountsEnum values sent as a message body member.
Imports Elsazo.Core
Imports Elsazo.Reach.Api.Contracts.Enums
Imports Elsazo.Reach.Api.Contracts.Entities
Imports System.Runtime.Serialization
Imports System.ServiceModel


Public Class SearchAccountsRequest

    ''' <summary>
    ''' Starts as a new SearchOptions, so the getter returns an object unless a caller assigns
    ''' Nothing.
    ''' </summary>
    Private Property _SearchOptions As New SearchOptions
    <DataMember()>
    Public Property SearchOptions() As SearchOptions
        Get
            Return _SearchOptions
        End Get
        Set(ByVal value As SearchOptions)
            _SearchOptions = value
        End Set
    End Property

    <DataMember()>
    Public Property PageIndex As Integer

    ''' <summary>
    ''' EmitDefaultValue True asks for PageSize to be written even when it is 0.
    ''' </summary>
    <DataMember(EmitDefaultValue:=True, IsRequired:=False, Name:="PageSize", Order:=2)>
    Public Property PageSize As Integer

    Private Property _AccountDetailEnums As New List(Of SearchAccountsEnum)
    <MessageBodyMember()>
    Public Property AccountDetailEnums As List(Of SearchAccountsEnum)
        Get
            ' When the backing list is Nothing, the getter returns a fresh empty list without
            ' storing it. Items added to that list are lost unless it is assigned back.
            If _AccountDetailEnums IsNot Nothing Then Return _AccountDetailEnums
            Return New List(Of SearchAccountsEnum)
        End Get
        Set(value As List(Of SearchAccountsEnum))
            _AccountDetailEnums = value
        End Set
    End Property
End Class
