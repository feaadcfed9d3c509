''' <summary>
''' Holds a shipment source's identifier, name, product group and a one-byte priority (0 to 255),
''' each as a read-write property over a private field with no validation. The empty constructor
''' sets nothing, so values start at type defaults: zero for numbers, Nothing for strings.
''' </summary>
Public Class ShipmentSource

    Public Sub New()

    End Sub

    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(value As Integer)
            Me._Id = value
        End Set
    End Property
    Dim _Id As Integer
    Public Property SourceName() As String
        Get
            Return Me._SourceName
        End Get
        Set(value As String)
            Me._SourceName = value
        End Set
    End Property
    Dim _SourceName As String
    Public Property Prod_Group() As String
        Get
            Return Me._Prod_Group
        End Get
        Set(value As String)
            Me._Prod_Group = value
        End Set
    End Property
    Dim _Prod_Group As String
    Public Property Priority() As Byte
        Get
            Return Me._Priority
        End Get
        Set(value As Byte)
            Me._Priority = value
        End Set
    End Property
    Dim _Priority As Byte
End Class
