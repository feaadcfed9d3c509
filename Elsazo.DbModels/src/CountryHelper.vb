' Resolves a country from a two-letter code or a name prefix, finds a country from an IPv4 address
' through stored address ranges, and converts times using a country's stored time zone offset.
' Each instance queries the SysDataModel it is given, while one shared dictionary caches code
' lookups for all instances. The async methods mirror the synchronous ones and reuse the same IPv4
' range query.
Imports Elsazo.DbModels.SysData
Imports System.Net
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity
Imports Elsazo.Core.BasicExceptions
Imports Elsazo.Core.CollectionHelpers
Imports Elsazo.Core

Public Class CountryHelper
    Private _dal As SysDataModel
    ''' <summary>
    ''' Shared across instances and threads and keyed by the exact text passed in, so "de" and "DE"
    ''' are separate entries. A miss is cached too: the Nothing result is stored, so later calls
    ''' with that key return False without querying again.
    ''' </summary>
    Shared ReadOnly _CountryCodesList As New Concurrent.ConcurrentDictionary(Of String, SysCountry)

    Public Sub New(SysDataDal As SysDataModel)
        _dal = SysDataDal
    End Sub

    Public Function TryGetCountry(CountryPartialText As String, Optional ByRef Country As SysCountry = Nothing) As Boolean
        ' Text shorter than two characters is rejected before any query, and Country is left
        ' unchanged.
        If String.IsNullOrWhiteSpace(CountryPartialText) OrElse CountryPartialText.Length < 2 Then Return False
        ' Exactly two characters is looked up as the primary key code, and longer text is matched
        ' as the start of a country name.
        If Len(CountryPartialText) = 2 Then
            If Not _CountryCodesList.TryGetValue(CountryPartialText, Country) Then
                Country = _dal.SysCountries.Find(CountryPartialText)
                _CountryCodesList.TryAdd(CountryPartialText, Country)
            End If
            If Not Country Is Nothing Then Return True Else Return False
        Else
            Dim tmp As List(Of SysCountry) = (From o As SysCountry In _dal.SysCountries Where o.Name.StartsWith(CountryPartialText)).ToList
            ' Only a unique match succeeds. A prefix such as "Ger" that matches one name returns
            ' that country, and a prefix matching several names returns False without setting
            ' Country.
            Select Case tmp.Count
                Case 0
                    Return False
                Case 1
                    Country = tmp.Single
                    Return True
                Case Else
                    Return False
            End Select
        End If
    End Function

    Public Function GetCountryByIpv4Range(IPAddress As IPAddress) As SysCountry
        ' Yields Nothing when no range contains the address and throws if more than one range
        ' does.
        Return GetCountryByIpv4RangeQry(IPAddress).SingleOrDefault()
    End Function

    Private Function GetCountryByIpv4RangeQry(IPAddress As IPAddress) As DbQuery(Of SysCountry)
        Dim addressBytes As Byte() = IPAddress.GetAddressBytes.Reverse.ToArray
        Dim ipv4val As UInt32 = BitConverter.ToUInt32(addressBytes, 0)
        Return (From _r In _dal.DbContext.Set(Of SysCountryIpv4Range) Where _r.Ipv4From <= ipv4val AndAlso _r.Ipv4To >= ipv4val Select c = _r.Country)
    End Function

    Public Function GetUTCTime(LocalTime As DateTime, CountryCode As String) As DateTime
        ' TimeZone is read as an offset in hours and converted to minutes. For example, 5.5 gives
        ' 330 minutes, so a local time of 12:00 maps to 06:30 UTC.
        Dim TimeZoneOffset As Double = CDbl(_dal.SysCountries.Find(CountryCode).TimeZone)
        Return LocalTime.AddMinutes(-(TimeZoneOffset * 60))
    End Function

    Public Function GetLocalTime(ServerTime As DateTime, CountryCode As String) As DateTime
        ' ToUniversalTime converts the server time to UTC first, then the offset is added, so
        ' 06:30 UTC with an offset of 5.5 gives 12:00.
        Dim CurUtcTime As DateTime = ServerTime.ToUniversalTime
        Dim TimeZoneOffset As Double = CDbl(_dal.SysCountries.Find(CountryCode).TimeZone)
        Return CurUtcTime.AddMinutes(TimeZoneOffset * 60)
    End Function

    '-------- Async

    Public Async Function TryGetCountryAsync(CountryPartialText As String) As Task(Of CallResponse(Of SysCountry))
        Dim res As SysCountry = Nothing
        If String.IsNullOrWhiteSpace(CountryPartialText) OrElse CountryPartialText.Length < 2 Then Return New CallResponse(Of SysCountry) With {.ResultObject = Nothing, .Result = False}
        If Len(CountryPartialText) = 2 Then
            ' Unlike TryGetCountry, this queries by Code on every call and skips the shared cache.
            ' More than one row with the same code throws instead of returning False.
            Dim resq As List(Of SysCountry) = Await _dal.SysCountries.Where(Function(o) o.Code = CountryPartialText).ToListAsync
            Select Case resq.Count
                Case 0
                    Return New CallResponse(Of SysCountry) With {.ResultObject = Nothing, .Result = False}
                Case 1
                    res = resq.Single
                    Return New CallResponse(Of SysCountry) With {.ResultObject = res, .Result = True}
                Case Else
                    Throw New SingleItemExpectedException
            End Select
        Else
            Dim resq As List(Of SysCountry) = Await (From o As SysCountry In _dal.SysCountries Where o.Name.StartsWith(CountryPartialText)).ToListAsync
            Select Case resq.Count
                Case 0
                    Return New CallResponse(Of SysCountry) With {.ResultObject = Nothing, .Result = False}
                Case 1
                    res = resq.Single
                    Return New CallResponse(Of SysCountry) With {.ResultObject = res, .Result = True}
                Case Else
                    Return New CallResponse(Of SysCountry) With {.ResultObject = Nothing, .Result = False}
            End Select
        End If
    End Function

    Public Async Function GetUTCTimeAsync(LocalTime As DateTime, CountryCode As String) As Task(Of DateTime)
        Dim _country As SysCountry = Await _dal.SysCountries.FindAsync(CountryCode)
        Dim TimeZoneOffset As Double = CDbl(_country.TimeZone)
        Return LocalTime.AddMinutes(-(TimeZoneOffset * 60))
    End Function

    Public Async Function GetLocalTimeAsync(ServerTime As DateTime, CountryCode As String) As Task(Of DateTime)
        Dim CurUtcTime As DateTime = ServerTime.ToUniversalTime
        Dim _country As SysCountry = Await _dal.SysCountries.FindAsync(CountryCode)
        Dim TimeZoneOffset As Double = CDbl(_country.TimeZone)
        Return CurUtcTime.AddMinutes(TimeZoneOffset * 60)
    End Function

    Public Async Function GetCountryByIpv4RangeAsync(IPAddress As IPAddress) As Task(Of SysCountry)
        ' Runs the same range query as GetCountryByIpv4Range, with the same rules for no match and
        ' multiple matches.
        Return Await GetCountryByIpv4RangeQry(IPAddress).SingleOrDefaultAsync
    End Function

End Class
