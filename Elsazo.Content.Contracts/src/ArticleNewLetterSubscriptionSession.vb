''' <summary>
''' Records a session as an integer ID and a SessionDate; the date is not set on construction, so it
''' defaults to Date.MinValue.
''' </summary>
Public Class ArticleNewLetterSubscriptionSession

    Private _ID As Integer

    Public Property ID() As Integer
        Set(value As Integer)
            _ID = value
        End Set
        Get
            Return _ID
        End Get
    End Property


    Private _SessionDate As Date

    Public Property SessionDate() As Date
        Set(value As Date)
            _SessionDate = value
        End Set
        Get
            Return _SessionDate
        End Get
    End Property

End Class
