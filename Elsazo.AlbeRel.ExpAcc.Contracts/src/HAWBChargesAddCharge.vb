''' <summary>
''' Data holder for an extra amount linked to a charge through HAWBChargeID, with a code, a Decimal
''' amount and a Byte type.
''' </summary>
Public Class HAWBChargesAddCharge
    Public Property ID As Integer
    Public Property HAWBChargeID As Integer
    Public Property AddChargeCode As String
    Public Property AddAmount As Decimal
    Public Property TS As Date
    Public Property Type As Byte
End Class
