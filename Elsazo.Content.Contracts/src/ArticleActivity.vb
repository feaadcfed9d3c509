''' <summary>
''' Records a user ID and timestamp against an article's Guid.
''' </summary>
Public Class ArticleActivity
    Public Property ID() As Integer

    Public Property ArticleGUID() As Guid

    Public Property UserID() As String

    Public Property TS() As Date


    Public Property Employee() As Employee
End Class
