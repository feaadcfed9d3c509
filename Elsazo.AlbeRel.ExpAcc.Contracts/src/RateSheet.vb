''' <summary>
''' A rate sheet, as SearchRateSheets returns it and RateSheetVSAccount links it to an account. No caller reads a member of it yet.
''' </summary>
Public Class RateSheet
End Class
