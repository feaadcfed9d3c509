' Wraps a single integer under the element name id, lowercase as declared, in the same contract
' namespace as the other records, so renaming the property changes the wire format.
Imports System.Runtime.Serialization

<DataContract(Namespace:="http://schemas.example/elsazo/alberel/core/schemas")> _
Public Class MultipleHAWBsCollectionsResult
    Private _id As Integer
    <DataMember()> _
    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property
End Class
