' Holds one entity row whose three allowed-service strings are stored as given and returned in
' upper case on every read.
Imports Elsazo.ClientApps.[Lib].Framework

Namespace DataEntities
<TableInfo("Entities", "ID", False)>
Public Class EntityRecord
    Public Property CountryCode As String
    Public Property EntityCode As String
    Public Property ID As Integer

    ''' <summary>
    ''' The getter does the uppercasing, so a stored "exp,dom" reads back as "EXP,DOM". Reading
    ''' before any assignment throws, because the backing field starts as Nothing.
    ''' </summary>
    Public Property AllowedIncomingServices As String
        Get
            Return _AllowedIncomingServices.ToUpper
        End Get
        Set(value As String)
            _AllowedIncomingServices = value
        End Set
    End Property
    Public Property AllowedIncomingEXPAdditionalServices As String
        Get
            Return _AllowedIncomingEXPAdditionalServices.ToUpper
        End Get
        Set(value As String)
            _AllowedIncomingEXPAdditionalServices = value
        End Set
    End Property
    Public Property AllowedIncomingDOMAdditionalServices As String
        Get
            Return _AllowedIncomingDOMAdditionalServices.ToUpper
        End Get
        Set(value As String)
            _AllowedIncomingDOMAdditionalServices = value
        End Set
    End Property

    ''' <summary>
    ''' The backing fields keep the original casing of whatever was assigned.
    ''' </summary>
    Private _AllowedIncomingServices As String
    Private _AllowedIncomingEXPAdditionalServices As String
    Private _AllowedIncomingDOMAdditionalServices As String
End Class
End Namespace
