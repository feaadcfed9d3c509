' Looks up ports by code in the SysDataModel context and converts times between server time, a
' port's local time and UTC using an hour offset. A port's own TimeZone is used unless it is null
' or -99; in that case the offset comes from the country found by the port's CountryCode. The
' synchronous and async variants follow the same rules. Every conversion first goes through
' TryGetPort, so a blank or unknown code returns Nothing, which for Date is its default value.
Imports Elsazo.Core
Imports Elsazo.DbModels.SysData
Imports System.Data.Entity

Public Class PortHelper

    Dim _dal As SysDataModel
    Public Sub New(SysDataDal As SysDataModel)
        _dal = SysDataDal
    End Sub

    ''' <summary>
    ''' Returns False without querying when the code is blank. Otherwise the first port whose Code
    ''' equals PortCode is passed back through the ByRef argument, and the result is True only if
    ''' one was found.
    ''' </summary>
    Public Function TryGetPort(PortCode As String, Optional ByRef CountryPort As SysCountryPort = Nothing) As Boolean
        If String.IsNullOrWhiteSpace(PortCode) Then Return False
        CountryPort = _dal.SysCountryPorts.FirstOrDefault(Function(o) o.Code = PortCode)
        If CountryPort Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The server time is converted to UTC before the offset hours are added as minutes, so
    ''' fractional offsets survive. For example, 10:00 UTC with offset 5.5 adds 330 minutes and
    ''' gives 15:30.
    ''' </summary>
    Public Function GetLocalTime(ServerTime As Date, PortCode As String) As Date
        Dim port As SysCountryPort = Nothing
        If TryGetPort(PortCode, port) Then
            Dim tz As Double? = CType(port.TimeZone, Double?)
            If tz Is Nothing OrElse tz = -99 Then
                ' Find looks the country up by primary key, using the port's CountryCode.
                Return ServerTime.ToUniversalTime.AddMinutes(CType(_dal.SysCountries.Find(port.CountryCode).TimeZone, Double) * 60)
            Else
                Return ServerTime.ToUniversalTime.AddMinutes(tz * 60)
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' LocalTime is not normalised; the offset is simply subtracted. For example, 15:30 with offset
    ''' 5.5 gives 10:00.
    ''' </summary>
    Public Function GetUTCTime(LocalTime As Date, PortCode As String) As Date
        Dim port As SysCountryPort = Nothing
        If TryGetPort(PortCode, port) Then
            Dim tz As Double? = CType(port.TimeZone, Double?)
            If tz IsNot Nothing AndAlso tz <> -99 Then
                Return LocalTime.AddMinutes(-tz * 60)
            Else
                Return LocalTime.AddMinutes(-CType(_dal.SysCountries.Find(port.CountryCode).TimeZone, Double) * 60)
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The port comes back inside a CallResponse because async functions cannot take ByRef
    ''' parameters. Result is False and ResultObject is null for a blank or unknown code.
    ''' </summary>
    Public Async Function TryGetPortAsync(PortCode As String) As Task(Of CallResponse(Of SysCountryPort))
        If String.IsNullOrWhiteSpace(PortCode) Then Return New CallResponse(Of SysCountryPort) With {.ResultObject = Nothing, .Result = False}
        Dim CountryPort As SysCountryPort = Await _dal.SysCountryPorts.FirstOrDefaultAsync(Function(o) o.Code = PortCode)
        If CountryPort Is Nothing Then
            Return New CallResponse(Of SysCountryPort) With {.ResultObject = Nothing, .Result = False}
        Else
            Return New CallResponse(Of SysCountryPort) With {.ResultObject = CountryPort, .Result = True}
        End If
    End Function

    Public Async Function GetLocalTimeAsync(ServerTime As Date, PortCode As String) As Task(Of Date)
        Dim port As SysCountryPort = Nothing
        ' The port lookup still runs synchronously; only the country fallback is awaited.
        If TryGetPort(PortCode, port) Then
            Dim tz As Double? = CType(port.TimeZone, Double?)
            If tz Is Nothing OrElse tz = -99 Then
                Return ServerTime.ToUniversalTime.AddMinutes(CType((Await _dal.SysCountries.FindAsync(port.CountryCode)).TimeZone, Double) * 60)
            Else
                Return ServerTime.ToUniversalTime.AddMinutes(tz * 60)
            End If
        Else
            Return Nothing
        End If
    End Function

    Public Async Function GetUTCTimeAsync(LocalTime As Date, PortCode As String) As Task(Of Date)
        Dim port As SysCountryPort = Nothing
        If TryGetPort(PortCode, port) Then
            Dim tz As Double? = CType(port.TimeZone, Double?)
            If tz IsNot Nothing AndAlso tz <> -99 Then
                Return LocalTime.AddMinutes(-tz * 60)
            Else
                Return LocalTime.AddMinutes(-CType((Await _dal.SysCountries.FindAsync(port.CountryCode)).TimeZone, Double) * 60)
            End If
        Else
            Return Nothing
        End If
    End Function


End Class
