' Stand-in for the COM address component AddressLib.Main: cities, their entities and post code ranges, kept in the central AlbeRel database.

Namespace Global.AddressLib

    ''' <summary>
    ''' A city lies in a country and a state, belongs to an entity (the courier's station), has a
    ''' location code and covers the post codes PostCodePrefix+PostCodeFrom to PostCodePrefix+PostCodeTo.
    ''' </summary>
    <ProgId("AddressLib.Main")>
    Public Class Main

        Private Const InPostCodeRange As String = "@p{0} BETWEEN PostCodePrefix || PostCodeFrom AND PostCodePrefix || PostCodeTo"

        ''' <summary>
        ''' The locations that every given filter fits (an empty one fits all): one row a city, with
        ''' its first post code.
        ''' </summary>
        Public Function GetEntityLocationsRs(Optional Entity As String = "", Optional City As String = "", Optional State As String = "", Optional PostCode As String = "", Optional CountryCode As String = "") As ADODB.Recordset
            Using Connection = Store.Connect("AlbeRel")
                Return Store.Query(Connection, "SELECT PostCodePrefix || PostCodeFrom AS PostCode, CityName AS LocationName, LocationCode FROM Cities " &
                    "WHERE (@p0 = '' OR Entity = @p0) AND (@p1 = '' OR CityName = @p1 COLLATE NOCASE) AND (@p2 = '' OR StateCode = @p2) " &
                    "AND (@p3 = '' OR " & String.Format(InPostCodeRange, 3) & ") AND (@p4 = '' OR CountryCode = @p4) ORDER BY CityName",
                    Entity, City, State, PostCode, CountryCode)
            End Using
        End Function

        ''' <summary>
        ''' The entity serving the city; empty for a city it does not know.
        ''' </summary>
        Public Function GetEntityCodesByCity(CountryCode As String, City As String) As String
            Using Connection = Store.Connect("AlbeRel")
                Dim Entity = Store.Scalar(Connection, "SELECT Entity FROM Cities WHERE CountryCode = @p0 AND CityName = @p1 COLLATE NOCASE ORDER BY Entity LIMIT 1", CountryCode, City)
                Return If(Entity Is Nothing, String.Empty, CStr(Entity))
            End Using
        End Function

        ''' <summary>
        ''' 0 when the address resolves, else the first part that does not: 1 the country, 4 the city
        ''' in it, 2 the post code in that city, 8 the entity serving it.
        ''' </summary>
        Public Function ResolveAddress1(CountryCode As String, ZipCode As String, City As String, State As String, Entity As String) As Integer
            Using Connection = Store.Connect("AlbeRel")
                Const Count As String = "SELECT COUNT(*) FROM Cities WHERE CountryCode = @p0 AND CityName = @p1 COLLATE NOCASE "
                If CLng(Store.Scalar(Connection, "SELECT COUNT(*) FROM Cities WHERE CountryCode = @p0", CountryCode)) = 0 Then Return 1
                If CLng(Store.Scalar(Connection, Count, CountryCode, City)) = 0 Then Return 4
                If ZipCode <> "" AndAlso CLng(Store.Scalar(Connection, Count & "AND " & String.Format(InPostCodeRange, 2), CountryCode, City, ZipCode)) = 0 Then Return 2
                If Entity <> "" AndAlso CLng(Store.Scalar(Connection, Count & "AND Entity = @p2", CountryCode, City, Entity)) = 0 Then Return 8
                Return 0
            End Using
        End Function

        ''' <summary>
        ''' The cities of the country whose name begins with City and that fit the state and post code
        ''' given (an empty filter fits all), with their post code ranges.
        ''' </summary>
        Public Function GetPostCodeRS(CountryCode As String, City As String, State As String, ZipCode As String) As ADODB.Recordset
            Using Connection = Store.Connect("AlbeRel")
                Return Store.Query(Connection, "SELECT CityName, StateCode, PostCodePrefix, PostCodeFrom, PostCodeTo FROM Cities " &
                    "WHERE CountryCode = @p0 AND (@p1 = '' OR CityName LIKE @p1 || '%') AND (@p2 = '' OR StateCode = @p2) " &
                    "AND (@p3 = '' OR " & String.Format(InPostCodeRange, 3) & ") ORDER BY CityName",
                    CountryCode, City, State, ZipCode)
            End Using
        End Function

    End Class

End Namespace
