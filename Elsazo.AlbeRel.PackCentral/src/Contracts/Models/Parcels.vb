' Data shapes for product types and rate quotes. AdditionalCharge and ProductTypeRateResult are
' data contracts whose DataMember Name and Order settings fix the element names and their sequence
' on the wire. A rate result carries its extra charges as an AdditionalCharge array.
' CompaniesProductType and ProductType carry no contract attributes and are plain property
' holders.
Imports Elsazo.AlbeRel.PackCentral.Enums
Imports System.Runtime.Serialization

Namespace Contracts.Models

    <DataContract(Name:="AdditionalCharge")>
    Public Class AdditionalCharge
        Implements IExtensibleDataObject

        <DataMember(Name:="Amount", Order:=0)>
        Public Property Amount As Double
        <DataMember(Name:="Code", Order:=1)>
        Public Property Code As String

#Region "IExtensibleDataObject"
        ''' <summary>
        ''' ExtensionData lets DataContractSerializer keep members it does not recognise during
        ''' deserialization and write them back out, so a round trip through a differing contract
        ''' keeps them.
        ''' </summary>
        Public Property ExtensionData() As ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
#End Region

    End Class

    Public Class CompaniesProductType
        Public Property Entity As String
        Public Property ProductTypeID As Integer
        Public Property Dutiable As Boolean
    End Class

    Public Class ProductType

        Public Property ID As Integer
        Public Property ProductGroup As String
        Public Property ProductType1 As String
        Public Property Dutiable As Boolean
        Public Property Description As String
        Public Property CustomerDescription As String
        Public Property CustomerView As Boolean
        Public Property TS As Date
        Public Property DisplayOrder As Short

    End Class

    <DataContract(Name:="ProductTypeRateResult")>
    Public Class ProductTypeRateResult
        Implements IExtensibleDataObject

        <DataMember(Name:="ProductGroup", Order:=0)> _
        Public Property ProductGroup As ProductGroupEnum
        <DataMember(Name:="ProductType", Order:=1)> _
        Public Property ProductType As String
        <DataMember(Name:="AccountEntity", Order:=2)> _
        Public Property AccountEntity As String
        <DataMember(Name:="AccountNumber", Order:=3)> _
        Public Property AccountNumber As String
        <DataMember(Name:="Amount", Order:=4)> _
        Public Property Amount As Double
        <DataMember(Name:="Currency", Order:=5)> _
        Public Property Currency As String
        <DataMember(Name:="AmountBeforeTax", Order:=6)> _
        Public Property AmountBeforeTax As Double
        <DataMember(Name:="TaxAmount", Order:=7)> _
        Public Property TaxAmount As Double
        <DataMember(Name:="TaxRate", Order:=8)> _
        Public Property TaxRate As Double

        ''' <summary>
        ''' AdditionalCharges has the highest Order, so it is serialized after every other member of
        ''' the result.
        ''' </summary>
        <DataMember(Name:="AdditionalCharges", Order:=10)> _
        Public Property AdditionalCharges As AdditionalCharge()

        ''' <summary>
        ''' MinDays and MaxDays share Order 7 with TaxAmount; DataContractSerializer sorts members
        ''' with equal Order alphabetically, so the three are written as MaxDays, MinDays,
        ''' TaxAmount, before TaxRate at 8.
        ''' </summary>
        <DataMember(Name:="MinDays", Order:=7)> _
        Public Property MinDays As Integer
        <DataMember(Name:="MaxDays", Order:=7)> _
        Public Property MaxDays As Integer

#Region "IExtensibleDataObject"

        Public Property ExtensionData() As ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData

#End Region

    End Class

End Namespace
