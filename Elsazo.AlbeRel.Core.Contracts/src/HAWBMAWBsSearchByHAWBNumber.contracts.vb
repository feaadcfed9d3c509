' Carries one search result row across a WCF-style DataContract boundary as a flat bag of
' auto-properties with no logic. Each member is serialized under its own property name, so
' renaming a property changes the wire contract for every client. Members without a Nullable
' wrapper can never be empty on the wire; if a row or message omits them, they arrive as the
' type's default.
Imports System.Runtime.Serialization


''' <summary>
''' Returned by spHAWBMAWBsSearchByHAWBNumber
''' </summary>
<DataContract()>
Public Class HAWBMAWBsSearchByHAWBNumberRecord

#Region " - Attributes - "

    ''' <summary>
    ''' Plain Integer, so a missing value reads as 0 rather than Nothing; the same holds for the
    ''' other non-nullable Integer and Int32 members.
    ''' </summary>
    <DataMember()> Public Property ID() As Integer
    <DataMember()> Public Property Consol() As String
    <DataMember()> Public Property Airline() As String
    <DataMember()> Public Property Origin() As String
    <DataMember()> Public Property Destination() As String
    <DataMember()> Public Property OriginEntity() As Integer
    <DataMember()> Public Property DestEntity() As Integer
    <DataMember()> Public Property ProductGroup() As String
    ''' <summary>
    ''' Flight legs repeat as numbered groups of carrier, number, ETD and ETA, up to three, with
    ''' VIA1 and VIA2 listed between them; unused legs can stay Nothing.
    ''' </summary>
    <DataMember()> Public Property FLT1Carrier() As String
    <DataMember()> Public Property FLT1Number() As String
    <DataMember()> Public Property FLT1ETD() As System.Nullable(Of Date)
    <DataMember()> Public Property FLT1ETA() As System.Nullable(Of Date)
    <DataMember()> Public Property VIA1() As String
    <DataMember()> Public Property FLT2Carrier() As String
    <DataMember()> Public Property FLT2Number() As String
    <DataMember()> Public Property FLT2ETD() As System.Nullable(Of Date)
    <DataMember()> Public Property FLT2ETA() As System.Nullable(Of Date)
    <DataMember()> Public Property VIA2() As String
    <DataMember()> Public Property FLT3Carrier() As String
    <DataMember()> Public Property FLT3Number() As String
    <DataMember()> Public Property FLT3ETD() As System.Nullable(Of Date)
    <DataMember()> Public Property FLT3ETA() As System.Nullable(Of Date)
    ''' <summary>
    ''' Nullable Single lets an unknown weight differ from a weight of 0.
    ''' </summary>
    <DataMember()> Public Property WGT() As System.Nullable(Of Single)
    <DataMember()> Public Property ActualWeight() As System.Nullable(Of Single)
    <DataMember()> Public Property WeightUnit() As String
    <DataMember()> Public Property MotherBags() As System.Nullable(Of Integer)
    <DataMember()> Public Property BabyBags() As System.Nullable(Of Integer)
    <DataMember()> Public Property Remarks() As String
    <DataMember()> Public Property Tendered() As System.Nullable(Of Date)
    <DataMember()> Public Property CloseDate() As System.Nullable(Of Date)
    <DataMember()> Public Property SourceID() As Integer
    <DataMember()> Public Property UserID() As String
    ''' <summary>
    ''' Non-nullable DateTime, so an unset TS deserializes as DateTime.MinValue instead of Nothing.
    ''' </summary>
    <DataMember()> Public Property TS() As DateTime
    <DataMember()> Public Property TransportMode() As String
    ''' <summary>
    ''' Defaults to False when not set.
    ''' </summary>
    <DataMember()> Public Property RecoveryNotRequired() As Boolean
    <DataMember()> Public Property SRRID() As Int32
    <DataMember()> Public Property Reference1() As String
    <DataMember()> Public Property OriginBranch() As Int32
    <DataMember()> Public Property DestinationBranch() As Int32
    <DataMember()> Public Property ContainerNumber() As String
    <DataMember()> Public Property NetETA() As System.Nullable(Of Date)
    <DataMember()> Public Property ContractFltGrpsID() As Integer
    <DataMember()> Public Property OriginalFinalETA() As System.Nullable(Of Date)
    <DataMember()> Public Property CustomReference() As String
    <DataMember()> Public Property ContractSupplierID() As Integer
    <DataMember()> Public Property FinalETA() As System.Nullable(Of Date)
    ''' <summary>
    ''' From here on, the HAWB-prefixed members and AWB sit beside the fields above in the same flat
    ''' record.
    ''' </summary>
    <DataMember()> Public Property HAWBID() As Int32
    <DataMember()> Public Property AWB() As String
    <DataMember()> Public Property HAWBOrigin() As String
    <DataMember()> Public Property HAWBDestination() As String
    ''' <summary>
    ''' Nullable Int16 caps the piece count at 32767.
    ''' </summary>
    <DataMember()> Public Property HAWBPieces() As System.Nullable(Of Int16)
    <DataMember()> Public Property HAWBProductType() As String
    <DataMember()> Public Property SequenceType() As String

#End Region

End Class
