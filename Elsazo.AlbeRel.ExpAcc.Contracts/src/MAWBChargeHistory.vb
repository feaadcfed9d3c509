' Pairs a ChargeID with a user, two comment strings, a total amount and a timestamp, under its own
' ID.
Imports System.Runtime.Serialization

Public Class MAWBChargeHistory

    <DataMember()>
    Public Property ID() As Integer

    <DataMember()>
    Public Property ChargeID() As Integer

    <DataMember()>
    Public Property UserID() As String

    <DataMember()>
    Public Property Comments() As String

    <DataMember()>
    Public Property Comments2() As String

    <DataMember()>
    Public Property TotAmount() As Single

    ''' <summary>
    ''' TS is a non-nullable DateTime, so an unset value reads as DateTime.MinValue, not Nothing.
    ''' </summary>
    <DataMember()>
    Public Property TS() As DateTime

End Class
