' Fetches the cities where collection is not serviced for a set of countries from the remote
' service, and keeps local copies of them. The search fills a list through the client proxy;
' Delete removes the stored rows of each given country; BulkInsert adds rows. Delete and
' BulkInsert each work through a DBMain opened with True and call CompleteTransaction only after
' their whole loop.
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Proxy
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Public Class NonServiceableCitiesService
    ''' <summary>
    ''' The proxy fills the list passed to it. Any failure is rethrown as a plain Exception with
    ''' only the original message.
    ''' </summary>
    Public Shared Function SearchNonServicableCitiesCollection(CountryCodeList As List(Of String)) As List(Of CollectionsInvalidCitiesRecord)
        Try
            Dim NonServicableCitiesCollection As New List(Of CollectionsInvalidCitiesRecord)
            Using Client = New Client()
                Client.GetNonServiceableCities(SettingsService.GetClientInfo(), CountryCodeList, NonServicableCitiesCollection)
            End Using
            Return NonServicableCitiesCollection
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Shared Sub Delete(countryCodeLst As List(Of String))
        Using DB = New DBMain(True)
            For Each CountryCode As String In countryCodeLst
                ' Rows are deleted only for countries that have stored rows.
                If DB.DB.SelectAll(Of CollectionsInvalidCitiesRecord)(New SearchOptions("CountryCode", CountryCode)).Count > 0 Then
                    DB.DB.DeleteAll(Of CollectionsInvalidCitiesRecord)(New SearchOptions("CountryCode", CountryCode))
                End If
            Next
            ' Reached only after every country has been processed, so an exception inside the loop
            ' means CompleteTransaction is never called.
            DB.DB.CompleteTransaction()
        End Using
    End Sub
    Public Shared Sub BulkInsert(InvalidCities As List(Of CollectionsInvalidCitiesRecord))
        Using DB = New DBMain(True)
            For Each record As CollectionsInvalidCitiesRecord In InvalidCities
                DB.DB.Add(record)
            Next
            ' As in Delete, this runs only after every record has been added.
            DB.DB.CompleteTransaction()
        End Using
    End Sub
End Class
