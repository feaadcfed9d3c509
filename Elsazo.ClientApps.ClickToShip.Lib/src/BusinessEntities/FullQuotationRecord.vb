Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Namespace BusinessEntities
''' <summary>
''' Groups one quotation header with its detail records.
''' </summary>
Public Class FullQuotationRecord

    Public Sub New(QuoteHeader As QuoteHeaderRecord, QuoteDetails As List(Of QuoteDetailRecord))
        _QuoteHeader = QuoteHeader
        _QuoteDetails = QuoteDetails
    End Sub

    Public Property QuoteHeader() As QuoteHeaderRecord = Nothing

    Public Property QuoteDetails() As List(Of QuoteDetailRecord) = Nothing

End Class
End Namespace
