''' <summary>
''' Example: 10:45 falls in hour 10's second half, so its position within a day is 24 + 10 = 34.
''' </summary>
Public Class SysBusinessWeek
    'Bitmask where valuse: 0 - working day, 1 - holiday
    'Position:7t6t5t4t3t2t1t
    Public Property WorkingDays As String
    'Every hour has 2 halves sides(first 30 min and second (after 30min). Total: 48 * 7 days = 336 position
    'Bit position
    '[0-23] - First 30 mins.
    '[24-47] - Second 30 mins.
    Public Property BusinessHours As String
    Public Property BusinessExceptionDays As String
End Class
