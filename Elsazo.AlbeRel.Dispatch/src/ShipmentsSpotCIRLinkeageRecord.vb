' Stores one record linking a CustomerAWB string to a DummyAWB string, with an integer Id and a TS
' date.
Imports System

Public Class ShipmentsSpotCIRLinkeageRecord

     Public Property Id As Integer

     Public Property CustomerAWB As String

     Public Property DummyAWB As String

     Public Property TS As Date

 End Class
