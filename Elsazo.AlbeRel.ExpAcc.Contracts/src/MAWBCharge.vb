' Holds one MAWB charge row together with the MAWB fields that go with it, gathered into a single
' plain data object. Charge fields come first, then the MAWB header with up to three flight legs,
' then values kept only for display. Nothing here validates, links or computes values, so
' consistency between the charge part and the MAWB part rests on whoever fills the object.
Imports Elsazo.Core
Imports System.ServiceModel
Imports System.ServiceModel.Description

Public Class MAWBCharge
    'MAWBChargesTable
    Public Property ID As Integer
    ''' <summary>
    ''' Nullable, so this can be Nothing. Unlike the Integer keys around it, this one is a Guid.
    ''' </summary>
    Public Property RateSheetID As Nullable(Of Guid)
    Public Property MAWBID As Integer
    Public Property TransactionDate As DateTime
    Public Property ChargeCode As String
    Public Property AccountID As Integer
    Public Property Entity As String
    Public Property AffectedEntity As String
    Public Property Currency As String
    ''' <summary>
    ''' Estimated amounts are Single, while the matching Actual amounts below are Decimal. Comparing
    ''' or summing an estimate with an actual needs an explicit conversion, and going through Single
    ''' can lose precision.
    ''' </summary>
    Public Property Amount As Single
    Public Property OtherAmount1 As Single
    Public Property OtherAmount2 As Single
    Public Property OtherAmount3 As Single
    Public Property OtherAmount4 As Single
    Public Property OtherAmount5 As Single
    Public Property ActualAmount As Decimal
    Public Property ActualOtherAmount1 As Decimal
    Public Property ActualOtherAmount2 As Decimal
    Public Property ActualOtherAmount3 As Decimal
    Public Property ActualOtherAmount4 As Decimal
    Public Property ActualOtherAmount5 As Decimal
    Public Property ActualWeight As Single
    Public Property DocumentID As Integer
    ''' <summary>
    ''' Nullable, so a charge can exist without an invoice. When it is set, its type matches
    ''' MAWBInvoice.ID.
    ''' </summary>
    Public Property InvoiceID As Nullable(Of Integer)
    Public Property Status As Integer
    Public Property SettledBy As String
    Public Property SettledDate As Nullable(Of DateTime)
    Public Property HAWBsWeight As Decimal
    Public Property CreatedBy As String
    Public Property TS As DateTime
    Public Property TaxRate As Single
    Public Property ExchangeRate As Single

    'MAWBTable
    Public Property Origin As String
    Public Property Destination As String
    Public Property TransportMode As String
    Public Property WGT As Single
    Public Property WeightUnit As String
    Public Property CloseDate As Date
    ''' <summary>
    ''' The first leg's dates are plain Date, so an unset value reads as Date.MinValue rather than
    ''' Nothing. Legs two and three use Nullable(Of Date), so only they can be absent.
    ''' </summary>
    Public Property FLT1ETD As Date
    Public Property Airline As String
    Public Property OriginEntity As String
    Public Property DestEntity As String
    Public Property Consol As String
    Public Property FLT1Carrier As String
    Public Property FLT1Number As String
    Public Property FLT1ETA As Date
    Public Property VIA1 As String
    Public Property FLT2Carrier As String
    Public Property FLT2Number As String
    Public Property FLT2ETD As Nullable(Of Date)
    Public Property FLT2ETA As Nullable(Of Date)
    Public Property VIA2 As String
    Public Property FLT3Carrier As String
    Public Property FLT3Number As String
    Public Property FLT3ETD As Nullable(Of Date)
    Public Property FLT3ETA As Nullable(Of Date)
    Public Property MotherBags As Integer
    Public Property BabyBags As Integer
    Public Property Remarks As String
    Public Property Tendered As Date
    Public Property ProductGroup As String
    Public Property SourceID As Integer
    Public Property ModifiedDate As DateTime
    Public Property ModifiedBy As String

    'Only for Display
    Public Property HAWBsCount As Integer
    Public Property ContractFltGrpsID As Integer
    ''' <summary>
    ''' Both sets stay Nothing until assigned, because the auto-properties have no initializer.
    ''' Items that are equal under their type's equality are kept only once.
    ''' </summary>
    Public Property Details As HashSet(Of MAWBChargesContainerDetails)
    Public Property AdditionalCharges As HashSet(Of MAWBAdditionalCharge)
    Public Property ChargeType As String
    ''' <summary>
    ''' Nullable, so Nothing stays distinct from a total weight of zero.
    ''' </summary>
    Public Property TotalPivotWeight As Nullable(Of Single)


End Class
