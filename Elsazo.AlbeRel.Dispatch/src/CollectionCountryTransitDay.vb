''' <summary>
''' Pairs a country code and a city with an integer number of transit days, as a plain mutable
''' record whose properties each wrap a private field without validation. Nothing here stops a
''' negative TransitDays or a CountryCode or City of Nothing, and an unset TransitDays reads as 0.
''' </summary>
Public Class CollectionCountryTransitDay
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property
    Private m_Id As Integer
    Public Property CountryCode() As String
        Get
            Return m_CountryCode
        End Get
        Set(value As String)
            m_CountryCode = value
        End Set
    End Property
    Private m_CountryCode As String
    Public Property City() As String
        Get
            Return m_City
        End Get
        Set(value As String)
            m_City = value
        End Set
    End Property
    Private m_City As String
    Public Property TransitDays() As Integer
        Get
            Return m_TransitDays
        End Get
        Set(value As Integer)
            m_TransitDays = value
        End Set
    End Property
    Private m_TransitDays As Integer
End Class
