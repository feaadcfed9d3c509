' Holds the filter values for a post code lookup by country, city, location, entity, service and
' product fields. Every string property starts as String.Empty and both integers as zero, so unset
' criteria read as empty text rather than Nothing.
Namespace BusinessEntities
    ''' <summary>
    ''' Container for query parameters when we need to find post code in PostCode_Check table
    ''' </summary>
    Public Class PostCodeQuery

        Public Property CountryCode As String = String.Empty
        Public Property CityName As String = String.Empty
        Public Property LocationCode As String = String.Empty
        Public Property EntityCode As String = String.Empty
        Public Property OriginEntity As String = String.Empty
        Public Property ServiceLevel As Integer = 0
        Public Property ProductGroup As String = String.Empty
        Public Property Producttype As String = String.Empty
        Public Property ServiceType As String = String.Empty
        Public Property PostCodePrefix As String = String.Empty
        ''' <summary>
        ''' PostCodeFrom and PostCodeTo carry a range's bounds as text beside a prefix and a final
        ''' value; nothing here checks or compares them.
        ''' </summary>
        Public Property PostCodeFrom As String = String.Empty
        Public Property PostCodeTo As String = String.Empty
        Public Property PostCodeFinal As String = String.Empty
        Public Property StateName As String = String.Empty
        ''' <summary>
        '''  ShipmentID in application
        ''' </summary>
        Public Property ServiceAreaID As Integer = 0
        Public Sub New()

        End Sub

    End Class

End Namespace
