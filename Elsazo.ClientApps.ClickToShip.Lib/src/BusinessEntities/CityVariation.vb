Imports System.Runtime.Serialization

Namespace BusinessEntities
    ''' <summary>
    ''' An invalid city name and the valid name it stands for, as sent by the service's
    ''' GetCitiesVariations.
    ''' </summary>
    <DataContract>
    Public Class CityVariation
        <DataMember> Public Property CountryCode As String
        <DataMember> Public Property InvalidCityName As String
        <DataMember> Public Property ValidCityName As String
    End Class
End Namespace
