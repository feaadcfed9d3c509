' Data contract with minimum and maximum amounts, one pair marked Exp and one marked Dom, each a
' Single.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    <DataContract>
    Public Class ShieldBusinessAmountsRanges
        <DataMember> Public Property ExpMaxValue As Single
        <DataMember> Public Property ExpMinValue As Single
        <DataMember> Public Property DomMaxValue As Single
        <DataMember> Public Property DomMinValue As Single
    End Class
End Namespace
