''' <summary>
''' Plain property bag that repeats several request fields (pickup times, date and phones) and adds
''' a resolved city, a pending flag, an account ID, an Integer status and two comments.
''' </summary>
Public Class ValidateCollectionResponse
    Public Property ResolvedCity As String
    Public Property SumbitCollectionAsPendingDetails As Boolean
    Public Property PickupReadyTime As String
    Public Property PickupLatestTime As String
    Public Property OfficeClosingTime As String
    Public Property AccountId As Integer
    Public Property NewCollectionStatus As Integer
    Public Property Phone As String
    Public Property Phone2 As String
    Public Property Mobile As String
    Public Property PickupDate As Date
    Public Property Comment1 As String
    Public Property Comment2 As String
End Class
