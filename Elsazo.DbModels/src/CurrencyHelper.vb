Imports System.Transactions
Imports Elsazo.Core
Imports Elsazo.DbModels.SysData
Imports System.Data.Entity

''' <summary>
''' Converts amounts using stored rates that share one base currency. A company's own rates are
''' tried first, then the global rows (CompanyId Nothing), each side on its own.
''' </summary>
Public Class CurrencyHelper
    ''' <summary>
    ''' All queries run through this model, and the class never disposes it.
    ''' </summary>
    Sub New(SysDataDal As SysDataModel)
        _dal = SysDataDal
    End Sub

    Private _dal As SysDataModel

    ''' <summary>
    ''' Convert Currency based on latest currency values. Currencies are based off USD
    ''' </summary>
    ''' <param name="Amount"></param>
    ''' <param name="CurrencyCode"></param>
    ''' <param name="CompanyCodeOrId">Optional : If multiple companies have different currency rates. Leave rate to USD and NULL to only use model.Rate</param>
    ''' <returns></returns>
    Public Function Convert(Amount As Double, CurrencyCode As String, Optional ByVal CompanyCodeOrId As String = Nothing) As Double?

        ' Nothing for a Date parameter becomes the default Date, which the date overload reads
        ' as "use the latest rate".
        Return Convert(Amount, CurrencyCode, "USD", Nothing, CompanyCodeOrId)

    End Function

    ''' <summary>
    ''' Convert Currency based on latest currency values
    ''' </summary>
    ''' <param name="Amount"></param>
    ''' <param name="CurrencyCode">USD, MXN, AED, etc</param>
    ''' <param name="CurrencyCodeTo">USD, MXN, AED, etc</param>
    ''' <param name="CompanyCodeOrId">Null is global</param>
    ''' <returns></returns>
    Public Function Convert(Amount As Double, CurrencyCode As String, CurrencyCodeTo As String, Optional ByVal CompanyCodeOrId As String = Nothing) As Double?

        ' Nothing becomes the default Date here too, so the newest rate on or before today is
        ' used.
        Return Convert(Amount, CurrencyCode, CurrencyCodeTo, Nothing, CompanyCodeOrId)

    End Function

    ''' <summary>
    ''' Convert Currency based on latest currency values
    ''' </summary>
    ''' <param name="Amount"></param>
    ''' <param name="CurrencyCode">USD, MXN, AED, etc</param>
    ''' <param name="CurrencyCodeTo">USD, MXN, AED, etc</param>
    ''' <param name="RateDate">Null is Today's Date</param>
    ''' <param name="CompanyCodeOrId">Null is global</param>
    ''' <returns></returns>
    Public Function Convert(Amount As Double, CurrencyCode As String, CurrencyCodeTo As String, RateDate As Date, Optional ByVal CompanyCodeOrId As String = Nothing) As Double?

        Dim pCompany As SysCompany = Nothing
        Dim CurrencyFrom As SysCurrencyRate = Nothing
        Dim CurrencyTo As SysCurrencyRate = Nothing
        Dim CompanyId As Integer

        'sql is based on filtering by date
        'That way any currency is work off of both

        'Company is the flag that tells if it is a globally active currency or a specific one
        'Null    => Global Rate used for localization

        'CompanyId => Only This Currency TO THIS company
        'We need company as first search

        If RateDate = Nothing Then

            'get the today's rate

            Dim TodayDate As Date = Now.Date

            ' With no matching company, both company lookups are skipped and only global rates
            ' are searched.
            If _dal.CompanyHelper().TryGetCompany(CompanyCodeOrId, pCompany) Then

                'Lets go backwards and get a rate specific to this company
                CompanyId = pCompany.Id

                ' Newest company row dated on or before midnight today. There is no lower
                ' bound, so an old rate is still used if nothing newer exists.
                CurrencyFrom = _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate <= TodayDate And _r.CurrencyCode = CurrencyCode And _r.CompanyId = CompanyId).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefault
                CurrencyTo = _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate <= TodayDate And _r.CurrencyCode = CurrencyCodeTo And _r.CompanyId = CompanyId).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefault

            End If

            'current LATEST Global rate
            If CurrencyFrom Is Nothing Then
                ' Each side falls back on its own, so one conversion can mix a company "from"
                ' rate with a global "to" rate.
                CurrencyFrom = _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate <= TodayDate And _r.CurrencyCode = CurrencyCode And _r.CompanyId Is Nothing).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefault
            End If

            If CurrencyTo Is Nothing Then
                CurrencyTo = _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate <= TodayDate And _r.CurrencyCode = CurrencyCodeTo And _r.CompanyId Is Nothing).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefault
            End If

            ' If either rate is missing the result is Nothing, never 0. Callers must check
            ' HasValue.
            If CurrencyFrom IsNot Nothing AndAlso CurrencyTo IsNot Nothing Then

                ' Both rates are against the same base. For example, from XRate 20 and to
                ' XRate 1 turn Amount 100 into 1 / 20 * 100 = 5. The division runs in XRate's
                ' type before it becomes Double.
                Return System.Convert.ToDouble(CurrencyTo.XRate / CurrencyFrom.XRate) * Amount

            Else
                Return Nothing
            End If

        Else

            'Look for a rate from the day before the requested date up to the requested date

            Dim FromDate As Date = RateDate.AddDays(-1).Date

            ' The window runs from midnight of the day before RateDate up to RateDate itself.
            ' RateDate at 15:00 on day D searches day D-1 00:00 through day D 15:00.
            If _dal.CompanyHelper().TryGetCompany(CompanyCodeOrId, pCompany) Then

                'Lets go backwards and get a rate specific to this company
                CompanyId = pCompany.Id

                ' Within the window the newest row wins. No row in those roughly two days
                ' means a fallback or Nothing, even if older rates exist.
                CurrencyFrom = _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate >= FromDate And _r.RateDate <= RateDate And _r.CurrencyCode = CurrencyCode And _r.CompanyId = CompanyId).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefault
                CurrencyTo = _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate >= FromDate And _r.RateDate <= RateDate And _r.CurrencyCode = CurrencyCodeTo And _r.CompanyId = CompanyId).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefault

            End If

            'Global rate
            If CurrencyFrom Is Nothing Then
                CurrencyFrom = _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate >= FromDate And _r.RateDate <= RateDate And _r.CurrencyCode = CurrencyCode And _r.CompanyId Is Nothing).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefault
            End If

            If CurrencyTo Is Nothing Then
                CurrencyTo = _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate >= FromDate And _r.RateDate <= RateDate And _r.CurrencyCode = CurrencyCodeTo And _r.CompanyId Is Nothing).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefault
            End If

            If CurrencyFrom IsNot Nothing AndAlso CurrencyTo IsNot Nothing Then

                Return System.Convert.ToDouble(CurrencyTo.XRate / CurrencyFrom.XRate) * Amount

            Else
                Return Nothing
            End If

        End If

    End Function

    ''' <summary>
    ''' Convert Currency based on latest currency values. Currencies are based off USD
    ''' </summary>
    ''' <param name="Amount"></param>
    ''' <param name="CurrencyCode"></param>
    ''' <param name="CompanyCodeOrId">Optional : If multiple companies have different currency rates. Leave rate to USD and NULL to only use model.Rate</param>
    ''' <returns></returns>
    Public Async Function ConvertAsync(Amount As Double, CurrencyCode As String, Optional ByVal CompanyCodeOrId As String = Nothing) As Task(Of Double?)

        ' Nothing for a Date parameter becomes the default Date, which the date overload reads
        ' as "use the latest rate", like the blocking overload.
        Return Await ConvertAsync(Amount, CurrencyCode, "USD", Nothing, CompanyCodeOrId)

    End Function

    ''' <summary>
    ''' Convert Currency based on latest currency values
    ''' </summary>
    ''' <param name="Amount"></param>
    ''' <param name="CurrencyCode">USD, MXN, AED, etc</param>
    ''' <param name="CurrencyCodeTo">USD, MXN, AED, etc</param>
    ''' <param name="CompanyCodeOrId">Null is global</param>
    ''' <returns></returns>
    Public Async Function ConvertAsync(Amount As Double, CurrencyCode As String, CurrencyCodeTo As String, Optional ByVal CompanyCodeOrId As String = Nothing) As Task(Of Double?)

        ' Same as above: Nothing uses the newest rate on or before today.
        Return Await ConvertAsync(Amount, CurrencyCode, CurrencyCodeTo, Nothing, CompanyCodeOrId)

    End Function

    ''' <summary>
    ''' Convert Currency based on currency values from the day before RateDate up to RateDate
    ''' </summary>
    ''' <param name="Amount"></param>
    ''' <param name="CurrencyCode">USD, MXN, AED, etc</param>
    ''' <param name="CurrencyCodeTo">USD, MXN, AED, etc</param>
    ''' <param name="RateDate"></param>
    ''' <param name="CompanyCodeOrId">Null is global</param>
    ''' <returns></returns>
    Public Async Function ConvertAsync(Amount As Double, CurrencyCode As String, CurrencyCodeTo As String, RateDate As Date, Optional ByVal CompanyCodeOrId As String = Nothing) As Task(Of Double?)

        Dim pCompany As SysCompany = Nothing
        Dim CurrencyFrom As SysCurrencyRate = Nothing
        Dim CurrencyTo As SysCurrencyRate = Nothing
        Dim CompanyId As Integer

        ' A default RateDate means the newest rate on or before midnight today, with no lower bound.
        Dim FromDate As Date = If(RateDate = Nothing, Date.MinValue, RateDate.AddDays(-1).Date)
        If RateDate = Nothing Then RateDate = Now.Date

        ' ResultObject is read only when Result is True.
        Dim CallResponse = Await _dal.CompanyHelper().TryGetCompanyAsync(CompanyCodeOrId)

        If CallResponse.Result = True Then

            pCompany = CallResponse.ResultObject

            'Lets go backwards and get a rate specific to this company
            CompanyId = pCompany.Id

            ' These queries are awaited one after another. Entity Framework 6 does not allow
            ' two operations at once on one context.
            CurrencyFrom = Await _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate >= FromDate And _r.RateDate <= RateDate And _r.CurrencyCode = CurrencyCode And _r.CompanyId = CompanyId).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefaultAsync
            CurrencyTo = Await _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate >= FromDate And _r.RateDate <= RateDate And _r.CurrencyCode = CurrencyCodeTo And _r.CompanyId = CompanyId).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefaultAsync

        End If

        'Global rate
        If CurrencyFrom Is Nothing Then
            CurrencyFrom = Await _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate >= FromDate And _r.RateDate <= RateDate And _r.CurrencyCode = CurrencyCode And _r.CompanyId Is Nothing).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefaultAsync
        End If

        If CurrencyTo Is Nothing Then
            CurrencyTo = Await _dal.SysCurrencyRates.Where(Function(_r) _r.RateDate >= FromDate And _r.RateDate <= RateDate And _r.CurrencyCode = CurrencyCodeTo And _r.CompanyId Is Nothing).OrderByDescending(Function(_r) _r.RateDate).FirstOrDefaultAsync
        End If

        ' Either rate missing gives Nothing. Otherwise the math is the same to/from ratio
        ' times Amount as the blocking version.
        If CurrencyFrom IsNot Nothing AndAlso CurrencyTo IsNot Nothing Then

            Return System.Convert.ToDouble(CurrencyTo.XRate / CurrencyFrom.XRate) * Amount

        Else
            Return Nothing
        End If

    End Function

End Class
