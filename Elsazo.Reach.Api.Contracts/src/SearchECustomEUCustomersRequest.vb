' Paged request carrying SearchOptions criteria, PageIndex and PageSize, plus an integer Count,
' all as data members.
Imports Elsazo.Core
Imports Elsazo.Reach.Api.Contracts.Enums
Imports Elsazo.Reach.Api.Contracts.Entities
Imports System.Runtime.Serialization
Imports System.ServiceModel


Public Class SearchECustomEUCustomersRequest
    ''' <summary>
    ''' Initialised to a new SearchOptions, so the public getter returns Nothing only if a caller
    ''' sets it so.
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

    <DataMember()>
    Public Property Count As Integer

End Class
