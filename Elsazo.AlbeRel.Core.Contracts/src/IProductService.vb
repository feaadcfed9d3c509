' Service contract for product services, product types and per-country commodity validation
' records. GetProductServices and GetProductTypes each have two overloads, and WCF requires every
' operation name in a contract to be unique. The older overloads are therefore published as
' GetCustomerProductServices and GetCustomerProductTypes, while the newer ones keep the method
' name.
Imports System.ServiceModel

<ServiceContract()>
Public Interface IProductService

    ''' <summary>
    ''' Obsolete: the newer overload with IsCustomersProductServices set to True replaces this one.
    ''' Changing this Name would break clients bound to the published operation name.
    ''' </summary>
    <OperationContract(Name:="GetCustomerProductServices")>
    <Obsolete("This method is replaced by overloading one with assigning IsCustomersProductServices to true.")>
    Function GetProductServices(ByVal ProductGroup As String, Optional ByVal CustomerID As Integer = 0,
                        Optional ByVal OriginEntity As String = "", Optional ByVal DestinationEntity As String = "", Optional ByVal CustomerViewableOnly As Boolean = False) As List(Of ProductServiceRecord)

    <OperationContract()>
    Function GetProductServices(ByVal ProductGroup As String, ByVal IsCustomersProductServices As Boolean, Optional ByVal CustomerID As Integer = 0,
                        Optional ByVal OriginEntity As String = "", Optional ByVal DestinationEntity As String = "", Optional ByVal CustomerViewableOnly As Boolean = False) As List(Of ProductServiceRecord)

    <OperationContract(Name:="GetCustomerProductTypes")>
    <Obsolete("This method is replaced by overloading one with assigning IsCustomersProductTypes to true.")>
    Function GetProductTypes(ByVal ProductGroup As String, Optional ByVal CustomerID As Integer = 0,
                     Optional ByVal OriginEntity As String = "", Optional ByVal DestinationEntity As String = "", Optional ByVal CustomerViewableOnly As Boolean = False) As List(Of ProductTypeRecord)

    ''' <summary>
    ''' Optional defaults such as CustomerID 0 and empty entity strings apply only to .NET callers
    ''' of the interface, not to the WCF message.
    ''' </summary>
    <OperationContract()>
    Function GetProductTypes(ByVal ProductGroup As String, ByVal IsCustomersProductTypes As Boolean, Optional ByVal CustomerID As Integer = 0,
                     Optional ByVal OriginEntity As String = "", Optional ByVal DestinationEntity As String = "", Optional ByVal CustomerViewableOnly As Boolean = False) As List(Of ProductTypeRecord)

    <OperationContract()>
    Function GetCommodityValidationRecords(ByVal Country As String) As List(Of CommodityValidationRecord)

End Interface
