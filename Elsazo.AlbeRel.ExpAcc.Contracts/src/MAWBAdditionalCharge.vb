' Holds one additional charge line with its own ID, a ChargeID link, a code, a description and a
' Single amount.
Imports System.Runtime.Serialization

Public Class MAWBAdditionalCharge

    <DataMember()>
    Public Property ID() As Integer

    <DataMember()>
    Public Property ChargeID() As Integer

    <DataMember()>
    Public Property Code() As String

    <DataMember()>
    Public Property Description() As String

    <DataMember()>
    Public Property Amount() As Single

End Class
