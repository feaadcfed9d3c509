''' <summary>
''' One subscription row: a subscriber, chosen by type and ID, is matched to a class, category and
''' subcategory number and a delivery method code.
''' </summary>
Public Class ArticleSubscription
#Region "Properties"

    Public Property ID As Integer

    Public Property SubscriberType As String

    Public Property SubscriberID As String

    ''' <summary>
    ''' Escaped with brackets because Class is reserved in Visual Basic.
    ''' </summary>
    Public Property [Class] As Integer

    Public Property Category As Integer

    Public Property Subcategory As Integer

    Public Property SubscriptionMethod As Integer

#End Region
End Class
