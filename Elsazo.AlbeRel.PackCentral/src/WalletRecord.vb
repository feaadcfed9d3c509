''' <summary>
''' Holds one stored payment card record as plain properties with no behaviour: card number
''' fragments, holder and billing contact details, a refresh token, and references to an external
''' record. ModifiedDate, LastUsed and TS are strings, so their format depends on whoever fills
''' them. LastSentNotification and SourceID are nullable, while ExternalSourceID and ExternalID
''' default to 0 when unset.
''' </summary>
Public Class WalletRecord
    Public Property WalletGUID As Guid
    Public Property Last4Digits As String  '1
    Public Property First6Digits As String  '2
    Public Property Bin As String '3 
    Public Property IsDefault As Boolean
    Public Property GUID As Guid
    Public Property CreatedBy As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As String
    Public Property LastUsed As String
    Public Property TS As String
    Public Property Account As String  '11
    Public Property Name As String
    Public Property ExpiryDate As String
    Public Property CVV2 As String
    Public Property Type As Byte
    Public Property SourceID As Integer?
    Public Property LastSentNotification As System.DateTime?
    Public Property RefreshToken As String '18
    Public Property Address As String
    Public Property Country As String
    Public Property City As String
    Public Property Email As String
    Public Property Mobile As String
    Public Property State As String
    Public Property Telephone As String
    Public Property Zip As String
    Public Property ExternalSourceID As Integer
    Public Property ExternalID As Integer
    Public Property ExternalGUID As Guid
    Public Property ExternalString As String
    Public Property Force3DS As Boolean
End Class
