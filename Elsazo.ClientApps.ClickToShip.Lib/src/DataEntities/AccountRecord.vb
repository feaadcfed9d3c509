' Holds one row of the Accounts table, keyed by the integer ID, as plain auto-properties with no
' logic. The class carries DataContract, so a DataContractSerializer writes only the two
' DataMember properties, Name and Number. Every other property is left out of serialized output.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<DataContract>
<TableInfo("Accounts", "ID", True)>
Public Class AccountRecord
    <DataMember>
    Public Property Name As String
    <DataMember>
    Public Property Number As String
    ''' <summary>
    ''' ID is the key column named in TableInfo, but it has no DataMember, so it is not serialized.
    ''' </summary>
    Public Property ID As Integer
    ''' <summary>
    ''' The DOM_ and EXP_ flags come in matching pairs.
    ''' </summary>
    Public Property DOM_ARCC As Boolean
    Public Property EXP_ARCC As Boolean
    Public Property DOM_ASCC As Boolean
    Public Property EXP_ASCC As Boolean
    Public Property DOM_ThrdParty As Boolean
    Public Property EXP_ThrdParty As Boolean
    Public Property Entity As String
    Public Property CountryCode As String
    Public Property RangeTypeEXP As Integer
    Public Property RangeTypeDOM As Integer
    Public Property AllowManualAWBNumberEntry As Boolean
    Public Property IsBlocked As Boolean
    Public Property ExpShieldServices As String
    Public Property DomShieldServices As String
    Public Property IsShieldAllExpShipmentsEnabled As Boolean
    ''' <summary>
    ''' Amounts are Single, so each keeps only about seven significant digits.
    ''' </summary>
    Public Property ShieldAllExpShipmentsAmount As Single
    Public Property ShieldAllExpShipmentsCurrency As String
    Public Property IsShieldAllDomShipmentsEnabled As Boolean
    Public Property ShieldAllDomShipmentsAmount As Single
    Public Property ShieldAllDomShipmentsCurrency As String
    Public Property IOSS As String
    Public Property TaxID As String
    Public Property ExpCODLimit As String
    Public Property DomCODLimit As String
    Public Property EORI As String

End Class

End Namespace
