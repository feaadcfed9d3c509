''' <summary>
''' Mutable record storing a HAWB string, integer ids, a return reason code, return date, creator
''' and modifier names, and dates.
''' </summary>
Public Class CustomerHAWBRangeReturned
    Property ID() As Integer
    Property HAWB() As String
    Property DocumentID() As Integer
    Property RangeID() As Integer
    Property ReturnReasonCode() As Integer
    Property ReturnDate() As Date
    Property CreatedBy() As String
    Property ModifiedBy() As String
    Property ModifiedDate() As Date
    Property TS() As Date
End Class
