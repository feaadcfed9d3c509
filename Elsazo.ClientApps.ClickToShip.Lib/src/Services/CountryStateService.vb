' Loads country and state or province lists from the main database, opening a new connection for
' each call and optionally including rows flagged hidden.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

Namespace Services

    Public Class CountryStateService

        ''' <summary>
        ''' Applies the same Is_Hidden filter as LoadCountries(False), so hidden countries are left
        ''' out.
        ''' </summary>
        Public Shared Function LoadCountries() As List(Of BusinessEntities.Country)
            Using DB As New DBs.DBMain(False)
                Return DB.DB.SelectAll(Of BusinessEntities.Country)("Is_Hidden", 0)
            End Using
        End Function

        Public Shared Function LoadCountries(IncludeHiddenCountries As Boolean) As List(Of BusinessEntities.Country)
            Using DB As New DBs.DBMain(False)
                If IncludeHiddenCountries = False Then
                    Return DB.DB.SelectAll(Of BusinessEntities.Country)("Is_Hidden", 0)
                Else
                    Return DB.DB.SelectAll(Of BusinessEntities.Country)
                End If
            End Using
        End Function

        ''' <summary>
        ''' Rows are always limited to the given CountryId; the flag only decides whether the
        ''' Is_hidden = 0 condition is added as well.
        ''' </summary>
        Public Shared Function LoadStateProvinces(CountryId As Long, IncludeHiddenStateProvinces As Boolean) As List(Of BusinessEntities.StateProvince)
            Using DB As New DBs.DBMain(False)
                If IncludeHiddenStateProvinces = False Then
                    Return DB.DB.SelectAll(Of BusinessEntities.StateProvince)("Country_ID", CountryId, "Is_hidden", 0)
                Else
                    Return DB.DB.SelectAll(Of BusinessEntities.StateProvince)("Country_ID", CountryId)
                End If
            End Using
        End Function

    End Class

End Namespace
