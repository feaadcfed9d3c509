' Stand-in for the Core back office (004 ISettingService, IProductService, ISchemeService): the members the web services call, over its own store.
Imports Elsazo.AlbeRel.Core.Contracts

''' <summary>
''' Settings (Setting: Type, Key, Id, Value; an empty Key holds the default), customer settings
''' (CustomerSetting; CustomerID 0 holds the default), product types and services (ProductType,
''' ProductService; Origins and Destinations list the entities served, * for all), the products each
''' customer has (CustomerProduct: CustomerID, ProductGroup, Code) and the address schemes (Scheme,
''' SchemeProperty).
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single, IncludeExceptionDetailInFaults:=True)>
Public Class Core
    Implements ISettingService, IProductService, ISchemeService

    Private ReadOnly _Store As Store

    Public Sub New(Store As Store)
        _Store = Store
    End Sub

#Region "Settings"

    Public Function GetSetting(SettingType As Integer, SettingKey As String, SettingID As Integer, Optional ReturnDefault As Boolean = True) As Object Implements ISettingService.GetSetting
        Return Settings.Find(_Store, SettingType, SettingKey, SettingID, ReturnDefault)
    End Function

    ''' <summary>
    ''' The customer's own setting at the entity; without one, the default (kept for customer 0)
    ''' when it is asked for; else Nothing.
    ''' </summary>
    Public Function GetCustomerSetting(SettingType As Integer, Entity As String, CustomerID As Integer, SettingID As Integer, Optional ReturnDefault As Boolean = True) As SystemCustomerSettingRecord Implements ISettingService.GetCustomerSetting
        Dim Candidates = _Store.Records(Of SystemCustomerSettingRecord)("CustomerSetting").Where(Function(o) o.SettingType = SettingType AndAlso o.SettingID = SettingID).ToList
        Dim Own = Candidates.FirstOrDefault(Function(o) o.CustomerID = CustomerID AndAlso String.Equals(o.Entity, Entity, StringComparison.OrdinalIgnoreCase))
        If Own IsNot Nothing OrElse Not ReturnDefault Then Return Own
        Return Candidates.FirstOrDefault(Function(o) o.CustomerID = 0)
    End Function

    Public Function GenerateContainerNumber(Entity As Long, Optional ParentContainer As String = "", Optional UserID As String = "System") As String Implements ISettingService.GenerateContainerNumber
        Throw New NotSupportedException("GenerateContainerNumber is not part of the stand-in.")
    End Function

#End Region

#Region "Products"

    ''' <summary>
    ''' The records of the group that serve the origin and destination (when named), those the
    ''' customer may see only when asked, and of a customer's own products only those it has when
    ''' it has any in the group.
    ''' </summary>
    Private Function Products(Of T As New)(Kind As String, CodeAttribute As String, ProductGroup As String, IsCustomers As Boolean, CustomerID As Integer,
                                            OriginEntity As String, DestinationEntity As String, CustomerViewableOnly As Boolean) As List(Of T)
        Dim Found = _Store.Elements(Kind).Where(Function(o) o.@ProductGroup = ProductGroup AndAlso Serves(o.@Origins, OriginEntity) AndAlso Serves(o.@Destinations, DestinationEntity) AndAlso
                                                            (Not CustomerViewableOnly OrElse CBool(o.@CustomerView)))
        If IsCustomers AndAlso CustomerID <> 0 Then
            Dim Owned = _Store.Elements("CustomerProduct").Where(Function(o) CInt(o.@CustomerID) = CustomerID AndAlso o.@ProductGroup = ProductGroup).Select(Function(o) o.@Code).ToList
            If Owned.Count > 0 Then Found = Found.Where(Function(o) Owned.Contains(o.Attribute(CodeAttribute).Value))
        End If
        Return Found.Select(Function(o) Store.Make(Of T)(o)).ToList
    End Function

    Private Shared Function Serves(Entities As String, Entity As String) As Boolean
        If String.IsNullOrEmpty(Entity) OrElse String.IsNullOrEmpty(Entities) Then Return True
        Return Entities.Split(","c).Any(Function(o) o = "*" OrElse String.Equals(o, Entity, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function GetProductTypes(ProductGroup As String, IsCustomersProductTypes As Boolean, Optional CustomerID As Integer = 0, Optional OriginEntity As String = "", Optional DestinationEntity As String = "", Optional CustomerViewableOnly As Boolean = False) As List(Of ProductTypeRecord) Implements IProductService.GetProductTypes
        Return Products(Of ProductTypeRecord)("ProductType", "ProductType1", ProductGroup, IsCustomersProductTypes, CustomerID, OriginEntity, DestinationEntity, CustomerViewableOnly)
    End Function

    ''' <summary>
    ''' The older form: always the customer's own product types.
    ''' </summary>
    Public Function GetProductTypes(ProductGroup As String, Optional CustomerID As Integer = 0, Optional OriginEntity As String = "", Optional DestinationEntity As String = "", Optional CustomerViewableOnly As Boolean = False) As List(Of ProductTypeRecord) Implements IProductService.GetProductTypes
        Return GetProductTypes(ProductGroup, True, CustomerID, OriginEntity, DestinationEntity, CustomerViewableOnly)
    End Function

    Public Function GetProductServices(ProductGroup As String, IsCustomersProductServices As Boolean, Optional CustomerID As Integer = 0, Optional OriginEntity As String = "", Optional DestinationEntity As String = "", Optional CustomerViewableOnly As Boolean = False) As List(Of ProductServiceRecord) Implements IProductService.GetProductServices
        Return Products(Of ProductServiceRecord)("ProductService", "Service", ProductGroup, IsCustomersProductServices, CustomerID, OriginEntity, DestinationEntity, CustomerViewableOnly)
    End Function

    ''' <summary>
    ''' The older form: always the customer's own services.
    ''' </summary>
    Public Function GetProductServices(ProductGroup As String, Optional CustomerID As Integer = 0, Optional OriginEntity As String = "", Optional DestinationEntity As String = "", Optional CustomerViewableOnly As Boolean = False) As List(Of ProductServiceRecord) Implements IProductService.GetProductServices
        Return GetProductServices(ProductGroup, True, CustomerID, OriginEntity, DestinationEntity, CustomerViewableOnly)
    End Function

    Public Function GetCommodityValidationRecords(Country As String) As List(Of CommodityValidationRecord) Implements IProductService.GetCommodityValidationRecords
        Throw New NotSupportedException("GetCommodityValidationRecords is not part of the stand-in.")
    End Function

#End Region

    Public Function GetScheme() As ExtendedScheme Implements ISchemeService.GetScheme
        Return New ExtendedScheme With {.Scheme = _Store.Records(Of SchemeRecord)("Scheme"), .SchemeProperties = _Store.Records(Of SchemePropertyRecord)("SchemeProperty")}
    End Function

End Class
