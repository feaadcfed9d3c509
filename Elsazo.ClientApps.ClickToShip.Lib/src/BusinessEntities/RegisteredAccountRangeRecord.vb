' Data contracts describing registered shipping accounts. A range record holds a block of waybill
' numbers, from, to and current, plus usage and type data. An account record holds paired domestic
' and export flags and range types, a list of those ranges, a blocked flag, tax identifiers and
' COD limits. The add-account record carries the entity, the six flags and the country for
' creating an account.
Imports System.Runtime.Serialization
Namespace BusinessEntities
    <DataContract()>
    Public Class RegisteredAccountRangeRecord
        <DataMember()>
        Public Property ID As Integer
        <DataMember()>
        Public Property ProductGroup As String
        ''' <summary>
        ''' Waybill bounds are Longs stored without any ordering check between FromWaybill,
        ''' CurrentWaybill and ToWaybill.
        ''' </summary>
        <DataMember()>
        Public Property FromWaybill As Long
        <DataMember()>
        Public Property ToWaybill As Long
        <DataMember()>
        Public Property CurrentWaybill As Long
        <DataMember()>
        Public Property LastUsed As Date
        <DataMember()>
        Public Property Active As Boolean
        <DataMember()>
        Public Property RangeType As Integer
        <DataMember()>
        Public Property Found As Boolean
    End Class
    <DataContract()>
    Public Class RegisteredAccountRecord
        ''' <summary>
        ''' Defaults make a newly constructed record hold empty strings and False.
        ''' DataContractSerializer does not run initializers, so a member missing from an incoming
        ''' payload stays Nothing instead.
        ''' </summary>
        <DataMember()>
        Public Property Number As String = String.Empty
        <DataMember()>
        Public Property Entity As String = String.Empty
        <DataMember()>
        Public Property DOM_ARCC As Boolean = False
        <DataMember()>
        Public Property EXP_ARCC As Boolean = False
        <DataMember()>
        Public Property DOM_ASCC As Boolean = False
        <DataMember()>
        Public Property EXP_ASCC As Boolean = False
        <DataMember()>
        Public Property DOM_ThrdParty As Boolean = False
        <DataMember()>
        Public Property EXP_ThrdParty As Boolean = False
        <DataMember()>
        Public Property CountryCode As String = String.Empty
        <DataMember()>
        Public Property RangeTypeEXP As Integer = 0
        <DataMember()>
        Public Property RangeTypeDOM As Integer = 0

        ''' <summary>
        ''' Starting with an empty list lets code add ranges to a new account without a Nothing
        ''' check.
        ''' </summary>
        <DataMember()>
        Public Property Ranges As List(Of RegisteredAccountRangeRecord) = New List(Of RegisteredAccountRangeRecord)

        <DataMember()>
        Public Property IsBlocked As Boolean = False

        ''' <summary>
        ''' IOSS has no initializer, unlike the other strings, so it starts as Nothing.
        ''' </summary>
        <DataMember()>
        Public Property IOSS As String

        <DataMember()>
        Public Property TaxID As String = String.Empty

        ''' <summary>
        ''' COD limits are kept as strings, so any numeric use requires parsing by the caller.
        ''' </summary>
        <DataMember()>
        Public Property ExpCODLimit As String = String.Empty

        <DataMember()>
        Public Property DomCODLimit As String = String.Empty

        <DataMember()>
        Public Property EORI As String = String.Empty

    End Class

    ''' <summary>
    ''' Same entity, flag and country members as RegisteredAccountRecord, but without a number,
    ''' ranges or default values.
    ''' </summary>
    <DataContract()>
    Public Class AddAccountRecord
        <DataMember()>
        Public Property Entity As String
        <DataMember()>
        Public Property DOM_ARCC As Boolean
        <DataMember()>
        Public Property EXP_ARCC As Boolean
        <DataMember()>
        Public Property DOM_ASCC As Boolean
        <DataMember()>
        Public Property EXP_ASCC As Boolean
        <DataMember()>
        Public Property DOM_ThrdParty As Boolean
        <DataMember()>
        Public Property EXP_ThrdParty As Boolean

        <DataMember()>
        Public Property CountryCode As String

    End Class

End Namespace
