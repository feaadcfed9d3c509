<Obsolete("This helper is no longer supported. Use extension methods.")> _
Public Class DateTimeHelper

    ''' <summary>
    ''' Gets the BizTalk date.
    ''' </summary>
    ''' <param name="DateValue">The date value.</param>
    Public Shared Function GetBizTalkDate(DateValue As Date) As String
        'format for BizTalk is YYYY-MM-DDThh:mm:ss
        Return Format(DateValue, "yyyy-MM-ddTHH:mm:ss")
    End Function

    ''' <summary>
    ''' Converts a BizDate to a Standard DateTime Object
    ''' </summary>
    ''' <param name="DateString">The biz date string.</param>
    Public Shared Function ResolveBizTalkDate(DateString As String) As Date
        Dim BizTalkDate As Object
        Dim DateResolved As Date

        BizTalkDate = Split(DateString, "T")

        If UBound(BizTalkDate) > 0 AndAlso IsDate(BizTalkDate(0).ToString) AndAlso Len(BizTalkDate(1).ToString) > 4 Then
            'get base date
            DateResolved = DateSerial(Left(BizTalkDate(0), 4), Mid(BizTalkDate(0), 6, 2), _
            Mid(BizTalkDate(0), 9, 2))

            If IsDate(Mid(BizTalkDate(1), 1, 5)) Then
                'add Hours, Minutes and Seconds
                DateResolved = DateResolved.AddHours(Left(BizTalkDate(1), 2))
                DateResolved = DateResolved.AddMinutes(Mid(BizTalkDate(1), 4, 2))
                If Len(BizTalkDate(1)) > 7 Then DateResolved = DateResolved.AddSeconds(Mid(BizTalkDate(1), 7, 2))

                Return DateResolved

            End If

        End If

        'default
        Return DateTime.MinValue

    End Function

    ''' <summary>
    ''' Format a US date.
    ''' </summary>
    ''' <param name="InputDate">The input date. (Date or DateTime)</param>
    ''' <remarks>
    ''' Returns a US Date with military time.
    ''' </remarks>
    Public Shared Function FormatDate24(InputDate As Object) As String

        Dim genericDate As Date
        If Date.TryParse(InputDate, genericDate) Then

            Dim month As String = New String("0", 2 - Len(DateAndTime.Month(genericDate).ToString)) & DateAndTime.Month(genericDate)

            Dim day As String = New String("0", 2 - Len(DateAndTime.Day(genericDate).ToString)) & DateAndTime.Day(genericDate)

            Dim year As String = Microsoft.VisualBasic.Right(DateAndTime.Year(genericDate), 2)

            Dim midnight As String = FormatDateTime(genericDate, DateFormat.ShortTime)

            Return month & "/" & day & "/" & year & " " & midnight
        End If

        Return ""
    End Function

End Class
