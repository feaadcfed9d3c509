' Flat transfer object for one charge row. It carries a charge code, an account, entities, a
' currency, two sets of amounts, status and settlement, weights, rates, route and flight details,
' and audit fields. No code links the fields, so any relation between them, such as amounts and
' rates, is left to the caller. With no DataContract attribute, DataContractSerializer serializes
' all public read/write properties.
Imports System.Runtime.Serialization

Public Class MAWBChargesDto

    <DataMember()>
    Public Property ID() As Integer

    <DataMember()>
    Public Property RateSheetID() As Guid

    <DataMember()>
    Public Property MAWBID() As Integer

    <DataMember()>
    Public Property TransactionDate() As DateTime

    <DataMember()>
    Public Property ChargeCode() As String

    <DataMember()>
    Public Property AccountID() As Integer

    <DataMember()>
    Public Property Entity() As String

    <DataMember()>
    Public Property AffectedEntity() As String

    <DataMember()>
    Public Property Currency() As String

    ''' <summary>
    ''' Amount and OtherAmount1 to OtherAmount5 are Single, which is binary floating point, so a
    ''' value like 0.1 is stored only approximately. The Decimal Actual fields below hold 0.1
    ''' exactly, so converting between the two groups can show small differences.
    ''' </summary>
    <DataMember()>
    Public Property Amount() As Single

    <DataMember()>
    Public Property OtherAmount1() As Single

    <DataMember()>
    Public Property OtherAmount2() As Single

    <DataMember()>
    Public Property OtherAmount3() As Single

    <DataMember()>
    Public Property OtherAmount4() As Single

    <DataMember()>
    Public Property OtherAmount5() As Single

    <DataMember()>
    Public Property ActualAmount() As Decimal

    <DataMember()>
    Public Property ActualOtherAmount1() As Decimal

    <DataMember()>
    Public Property ActualOtherAmount2() As Decimal

    <DataMember()>
    Public Property ActualOtherAmount3() As Decimal

    <DataMember()>
    Public Property ActualOtherAmount4() As Decimal

    <DataMember()>
    Public Property ActualOtherAmount5() As Decimal

    <DataMember()>
    Public Property ActualWeight() As Single

    <DataMember()>
    Public Property DocumentID() As Integer

    <DataMember()>
    Public Property Status() As Integer

    <DataMember()>
    Public Property SettledBy() As String

    ''' <summary>
    ''' SettledDate is the only nullable date here: Nothing means no date is set. TransactionDate,
    ''' TS, CloseDate and FLT1ETD fall back to DateTime.MinValue when unset.
    ''' </summary>
    <DataMember()>
    Public Property SettledDate() As Nullable(Of DateTime)

    <DataMember()>
    Public Property HAWBsWeight() As Decimal

    <DataMember()>
    Public Property CreatedBy() As String

    <DataMember()>
    Public Property TS() As DateTime

    <DataMember()>
    Public Property TaxRate() As Single

    <DataMember()>
    Public Property ExchangeRate() As Single

    <DataMember()>
    Public Property Origin() As String

    <DataMember()>
    Public Property Destination() As String

    <DataMember()>
    Public Property TransportMode() As String

    <DataMember()>
    Public Property WGT() As Single

    <DataMember()>
    Public Property Unit() As String

    ''' <summary>
    ''' Date is Visual Basic's alias for DateTime, so CloseDate and FLT1ETD have the same type as
    ''' TS.
    ''' </summary>
    <DataMember()>
    Public Property CloseDate() As Date

    <DataMember()>
    Public Property FLT1ETD() As Date

    <DataMember()>
    Public Property LHCN_GUID() As Guid

    <DataMember()>
    Public Property LHCN_Code() As String

    <DataMember()>
    Public Property Consol() As String

    <DataMember()>
    Public Property FLT1Carrier() As String

End Class
