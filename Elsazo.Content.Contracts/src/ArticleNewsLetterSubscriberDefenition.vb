''' <summary>
''' Without a DataContract attribute, serialized names come from the class and property names as
''' spelled. Renaming any of them changes the serialized form.
''' </summary>
Public Class ArticleNewsLetterSubscriberDefenition

    Private _SubscriberID As Integer

    Public Property SubscriberID() As Integer
        Set(value As Integer)
            _SubscriberID = value
        End Set
        Get
            Return _SubscriberID
        End Get
    End Property


    Private _SubscriberType As String

    Public Property SubscriberType() As String
        Set(value As String)
            _SubscriberType = value
        End Set
        Get
            Return _SubscriberType
        End Get
    End Property


    ' Needs to be unique in case of external, 
    ' should have employee unique id in case of internal users - (email, username, etc)
    Private _SubscriberReference As String

    Public Property SubscriberReference() As String
        Set(value As String)
            _SubscriberReference = value
        End Set
        Get
            Return _SubscriberReference
        End Get
    End Property

End Class
