''' <summary>
''' Class-level attribute that carries a cache duration, 30 unless given; nothing here fixes its
''' unit.
''' </summary>
<AttributeUsage(AttributeTargets.Class)> _
Public Class ProcessCacheOptions
    Inherits Attribute
    Private _CacheDuration As Global.System.Double

    Public Sub New(Optional ByVal CacheDuration As Double = 30)
        Me.CacheDuration = CacheDuration
    End Sub

    Public Property CacheDuration() As Double
        Get
            Return Me._CacheDuration
        End Get
        Set(ByVal value As Double)
            Me._CacheDuration = value
        End Set
    End Property
End Class
