' Caches the shipper departments for the most recently requested address-book ID in shared fields.
' Repeated calls with the same ID reuse that list, while a different ID triggers one database
' query that replaces the cache.
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework

Namespace Services


    Public Class ShipperDepartmentService

        Private Shared _AddressBookID As Integer = 0
        Private Shared _ShipperDepartments As List(Of ShipperDepartment) = Nothing

        ''' <summary>
        ''' GetAllRecords fills _ShipperDepartments itself, and the cache key is updated only after
        ''' the query returns, so if the query throws, the old key and list stay in place.
        ''' </summary>
        Public Shared Function GetAll(ByVal AddressBookID As Integer) As List(Of ShipperDepartment)
            If _AddressBookID = AddressBookID Then
                GetAll = _ShipperDepartments
            Else
                GetAllRecords(AddressBookID)
                _AddressBookID = AddressBookID
                GetAll = _ShipperDepartments
            End If
        End Function

        Private Shared Function GetAllRecords(ByVal AddressBookID As Integer) As List(Of ShipperDepartment)
            Using _DB As New DBAddressBook

                Dim _SearchOptions As New SearchOptions

                _SearchOptions.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.EqualsTo, AddressBookID))

                _ShipperDepartments = _DB.DB.SelectAll(Of ShipperDepartment)(_SearchOptions)
                Return _ShipperDepartments

            End Using
        End Function

    End Class

End Namespace
