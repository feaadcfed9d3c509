' Serializable settings: a cutoff time kept as text, separate Exp and Dom dimensional factors as
' integers, and a default weight unit.
Imports System.Runtime.Serialization

Namespace BusinessEntities
<DataContract>
Public Class EntitySettings

    <DataMember>
    Public Property CutoffTime() As String

    <DataMember>
    Public Property ExpDimensionalFactor() As Integer

    <DataMember>
    Public Property DomDimensionalFactor() As Integer

    <DataMember>
    Public Property DefaultWeightUnit() As String

End Class
End Namespace
