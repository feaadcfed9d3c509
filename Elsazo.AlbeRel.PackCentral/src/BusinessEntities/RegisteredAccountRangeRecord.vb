Imports System.Runtime.Serialization

Namespace BusinessEntities

''' <summary>
''' One waybill range of a registered account.
''' </summary>
<DataContract()>
Public Class RegisteredAccountRangeRecord
    <DataMember()>
    Public Property ID As Integer
    <DataMember()>
    Public Property ProductGroup As String
    ''' <summary>
    ''' Waybill numbers are Long, so the range bounds and the current number can hold values past
    ''' Integer's limit of 2,147,483,647.
    ''' </summary>
    <DataMember()>
    Public Property FromWaybill As Long
    <DataMember()>
    Public Property ToWaybill As Long
    <DataMember()>
    Public Property CurrentWaybill As Long
    ''' <summary>
    ''' A Date that is never set keeps its default, Date.MinValue.
    ''' </summary>
    <DataMember()>
    Public Property LastUsed As Date
    <DataMember()>
    Public Property Active As Boolean
    <DataMember()>
    Public Property RangeType As Integer
    <DataMember()>
    Public Property Found As Boolean
End Class

End Namespace
