Imports Elsazo.Core
Imports Elsazo.AlbeRel.ExpAcc.Contracts.Entities
Imports System.ServiceModel

''' <summary>
''' Every operation here is a paged search. PageSize and PageIndex default to 0 (Nothing for
''' Integer), and RecordCount is returned ByRef.
''' </summary>
<ServiceContract()> _
Public Interface IRateSheetService
    ''' <summary>
    ''' Retrieves a Rate Sheet based on the provided search criteria.
    ''' </summary>
    <OperationContract()> _
    Function SearchRateSheets(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of RateSheet)

    ''' <summary>
    ''' Retyieves Customer Rate Sheet data based on the provided criteria.
    ''' </summary>    
    <OperationContract()> _
    Function SearchCustomerRateSheets(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of CustomerRateSheet)

    ''' <summary>
    ''' Retyieves Entity Rate Sheets data based on the provided criteria.
    ''' </summary>    
    <OperationContract()> _
    Function SearchEntitiesDiscounts(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of EntityDiscount)


End Interface
