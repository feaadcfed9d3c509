' Defines a contract record and a smaller transfer shape of it, with every property of both
' classes marked DataMember. LHCN_GUID is the key that GLHContractsBreaks, GLHContractsAddCharges
' and GLHContractsContainersUnits carry in their own LHCN_GUID fields.
Imports System.Runtime.Serialization

<DataContract()>
Public Class GLHContract

	<DataMember()>
	Public Property LHCN_GUID As System.Guid
	<DataMember()>
	Public Property LHCN_Code As String
	<DataMember()>
	Public Property LHCN_ID As Integer
	<DataMember()>
	Public Property LHCN_Entity As String
	<DataMember()>
Public Property LHCN_CustomerID As Integer
	<DataMember()>
Public Property LHCN_CurrencyCode As String
	<DataMember()>
Public Property LHCN_WeightUnit As String
	''' <summary>
	''' Amounts are Single, so they keep about seven significant digits and decimal fractions may
	''' not be exact.
	''' </summary>
	<DataMember()>
Public Property LHCN_MinWeight As Single
	<DataMember()>
Public Property LHCN_MinRate As Single
	<DataMember()>
Public Property LHCN_NormalRate As Single
	<DataMember()>
Public Property LHCN_NormalStep As Single
	<DataMember()>
Public Property LHCN_ContractType As String
	<DataMember()>
Public Property LHCN_Active As Boolean
       <DataMember()>
       Public Property LHCN_EffectiveDate() As Nullable(Of DateTime)
   End Class


   ''' <summary>
   ''' Carries only entity, customer, currency, effective date and a ContractFltGrpsID integer, with
   ''' no GUID, code or rate fields.
   ''' </summary>
   <DataContract()>
   Public Class GLHContractDto

       <DataMember()>
       Public Property LHCN_Entity As String
       <DataMember()>
       Public Property LHCN_CustomerID As Integer
       <DataMember()>
       Public Property LHCN_CurrencyCode As String
       <DataMember()>
       Public Property ContractFltGrpsID As Integer
       <DataMember()>
       Public Property LHCN_EffectiveDate() As Nullable(Of DateTime)
   End Class
