''' <summary>
''' Data holder recording a HAWBID and HAWBNO with an error description, a timestamp and an ID.
''' </summary>
Public Class MissingHAWBCharge
    Public Property HAWBID As Integer
    Public Property HAWBNO As String
    Public Property ErrorDescription As String
    Public Property TS As Date
    Public Property ID As Integer
End Class
