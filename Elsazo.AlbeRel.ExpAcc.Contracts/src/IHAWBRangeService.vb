' Declares the WCF contract for HAWB number ranges. It covers searching range views and range
' records, their category, media-type and payment-method lookups, exporting views to Excel,
' adding, updating and deleting records, and issuing numbers. GetHAWBNumber and GetHAWBsRange
' select by the same five values: entity, product group, category, media type and payment method.
' GetHAWBsRange also takes a Range integer, and both return a single string.
Imports System.ServiceModel
Imports Elsazo.Core
Imports Elsazo.AlbeRel.ExpAcc.Contracts.Entities

<ServiceContract()> _
Public Interface IHAWBRangeService
    <OperationContract()> _
    Function SearchHawbRangeViews(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of EntityHawbRangeExtraDetail)

    ''' <summary>
    ''' Returns the exported file content as bytes. When omitted, ExportMembers is Nothing and
    ''' UseRLS is False.
    ''' </summary>
    <OperationContract()> _
    Function ExportHawbRangeViewsToExcel(ByVal SearchInput As SearchOptions, Optional ByVal ExportMembers As List(Of String) = Nothing, Optional UseRLS As Boolean = False) As Byte()

    ''' <summary>
    ''' Record is ByRef, so any change the service makes to it returns to the caller in the reply.
    ''' </summary>
    <OperationContract()> _
    Sub AddHawbRangeRecord(ByRef Record As EntityHAWBRange)

    <OperationContract()> _
    Sub DeleteHawbRangeRecord(ByVal Record As EntityHAWBRange)

    ''' <summary>
    ''' Takes the record both as loaded and as edited, so the service receives the old values and
    ''' the new ones.
    ''' </summary>
    <OperationContract()> _
    Sub UpdateHawbRangeRecord(ByVal OriginalRecord As EntityHAWBRange, ByVal UpdatedRecord As EntityHAWBRange)

    <OperationContract()> _
    Function HawbRangeRecordSearch(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of EntityHAWBRange)

    <OperationContract()> _
    Function GetHAWBNumber(ByVal Entity As String, ByVal ProductGroup As String, ByVal CategoryID As Integer, ByVal MediaTypeID As Integer, ByVal PaymentMethodID As Integer) As String

    <OperationContract()> _
    Function GetHAWBsRange(ByVal Entity As String, ByVal ProductGroup As String, ByVal CategoryID As Integer, ByVal MediaTypeID As Integer, ByVal PaymentMethodID As Integer, ByVal Range As Integer) As String

    <OperationContract()> _
    Function SearchHawbRangeCategories(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of EntitiyHAWBRangeCategory)

    <OperationContract()> _
    Function SearchHawbRangeMediaTypes(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of EntitiyHawbRangeMediaType)

    <OperationContract()> _
    Function SearchHawbRangePaymentMethods(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of EntitiyHAWBRangePaymentMethod)

End Interface
