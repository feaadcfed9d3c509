Imports System.Runtime.Serialization

Namespace BusinessEntities

''' <summary>
''' An account registered to a ClickToShip customer, with its settings and waybill ranges, as
''' RegisterAccount and GetRegisteredAccountsInformation exchange it.
''' </summary>
<DataContract()>
Public Class RegisteredAccountRecord
    ''' <summary>
    ''' Number, Entity and CountryCode start as String.Empty, so a record made with New holds no
    ''' Nothing strings until they are set.
    ''' </summary>
    <DataMember()>
    Public Property Number As String = String.Empty
    <DataMember()>
    Public Property Entity As String = String.Empty
    <DataMember()>
    Public Property CountryCode As String = String.Empty
    ''' <summary>
    ''' These six flags have the same names as AddAccountRecord's, in DOM_ and EXP_ pairs.
    ''' </summary>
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
    Public Property RangeTypeEXP As Integer
    <DataMember()>
    Public Property RangeTypeDOM As Integer
    ''' <summary>
    ''' Created empty with the record, so ranges can be added without first checking for Nothing.
    ''' </summary>
    <DataMember()>
    Public Property Ranges As List(Of RegisteredAccountRangeRecord) = New List(Of RegisteredAccountRangeRecord)
    <DataMember()>
    Public Property IsBlocked As Boolean
    ''' <summary>
    ''' Also starts as String.Empty, like the other strings.
    ''' </summary>
    <DataMember()>
    Public Property TaxID As String = String.Empty
End Class

End Namespace
