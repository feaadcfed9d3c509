''' <summary>
''' Links one subscriber to one article through the article's GUID, the subscriber's ID, type and
''' reference, and the date of subscribing. SubscriberID, SubscriberType and SubscriberReference
''' have the same names and types as the fields of ArticleNewsLetterSubscriberDefenition, but
''' nothing here keeps the two in sync.
''' </summary>
Public Class ArticleNewsLetterSubscription

    Private _ID As Integer

    Public Property ID() As Integer
        Set(value As Integer)
            _ID = value
        End Set
        Get
            Return _ID
        End Get
    End Property


    Private _ArticleGUID As Guid

    ''' <summary>
    ''' A non-nullable Guid, so an unassigned subscription carries the default Guid instead of
    ''' Nothing.
    ''' </summary>
    Public Property ArticleGUID() As Guid
        Set(value As Guid)
            _ArticleGUID = value
        End Set
        Get
            Return _ArticleGUID
        End Get
    End Property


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

    ''' <summary>
    ''' SubscriberType is free text; no set of types is enforced.
    ''' </summary>
    Public Property SubscriberType() As String
        Set(value As String)
            _SubscriberType = value
        End Set
        Get
            Return _SubscriberType
        End Get
    End Property


    Private _SubscriptionDate As Date

    ''' <summary>
    ''' Not set on construction, so it reads as Date.MinValue until assigned.
    ''' </summary>
    Public Property SubscriptionDate() As Date
        Set(value As Date)
            _SubscriptionDate = value
        End Set
        Get
            Return _SubscriptionDate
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
