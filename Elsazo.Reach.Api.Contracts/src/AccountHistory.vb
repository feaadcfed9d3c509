''' <summary>
''' Records one history entry for an account as plain properties: two comment strings, the creator,
''' the action time and TS.
''' </summary>
Public Class AccountHistory

#Region " Properties "

    Public Property AccountHistoryID() As Integer

    Public Property PIID() As Integer

    Public Property Comment1() As String

    Public Property Comment2() As String

    Public Property CreatedBy() As String

    Public Property ActionDate() As DateTime

    Public Property TS() As DateTime

#End Region

End Class
