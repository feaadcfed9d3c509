' Stand-in for the Alerting back office (001 ISettingService, IWaybillService): the members the web services call, over its own store.
Imports Elsazo.AlbeRel.Alerting.Contracts

''' <summary>
''' Entity and country settings (Setting: Type, Key, Id, Value; a Key left empty holds the default)
''' and customers' weight factors (WeightFactor).
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single, IncludeExceptionDetailInFaults:=True)>
Public Class Alerting
    Implements ISettingService, IWaybillService

    ''' <summary>
    ''' The operation of 001's IWaybillService that the web services call, under that contract's
    ''' name; its other members (several returning tasks) are not served.
    ''' </summary>
    <ServiceContract(Name:="IWaybillService")>
    Public Interface IWaybillService
        <OperationContract()>
        Function GetCustomerWeightFactor(CustomerNumber As String, CustomerEntity As String, ProductGroup As String, ProductType As String) As WeightFactorEntity
    End Interface

    Private ReadOnly _Store As Store

    Public Sub New(Store As Store)
        _Store = Store
    End Sub

    Public Function GetSetting(SettingType As Integer, SettingKey As String, SettingID As Integer, Optional ReturnDefault As Boolean = True) As Object Implements ISettingService.GetSetting
        Return Settings.Find(_Store, SettingType, SettingKey, SettingID, ReturnDefault)
    End Function

    ''' <summary>
    ''' The factor of the account for the product type, else its factor for the whole product group.
    ''' </summary>
    Public Function GetCustomerWeightFactor(CustomerNumber As String, CustomerEntity As String, ProductGroup As String, ProductType As String) As WeightFactorEntity Implements IWaybillService.GetCustomerWeightFactor
        Dim Found = _Store.Elements("WeightFactor").Where(Function(o) o.@CustomerNumber = CustomerNumber AndAlso o.@Entity = CustomerEntity AndAlso o.@ProductGroup = ProductGroup AndAlso
                                                                     (o.@ProductType = If(ProductType, String.Empty) OrElse o.@ProductType = String.Empty)).
                                                       OrderBy(Function(o) If(o.@ProductType = String.Empty, 1, 0)).FirstOrDefault
        Return If(Found Is Nothing, Nothing, Store.Make(Of WeightFactorEntity)(Found))
    End Function

    Public Function GetCustomerSetting(SettingType As Integer, Entity As String, CustomerID As Integer, SettingID As Integer, Optional ReturnDefault As Boolean = True) As SystemCustomerSettingRecord Implements ISettingService.GetCustomerSetting
        Throw New NotSupportedException("GetCustomerSetting is not part of the stand-in.")
    End Function

    Public Function SearchEntityLocalSettings(SearchOptions As SearchOptions, Optional PageSize As Integer = 0, Optional PageIndex As Integer = 0) As List(Of EntityLocalSettings) Implements ISettingService.SearchEntityLocalSettings
        Throw New NotSupportedException("SearchEntityLocalSettings is not part of the stand-in.")
    End Function

End Class

''' <summary>
''' The settings both setting services keep: Setting elements with Type, Key, Id and Value.
''' </summary>
Friend Module Settings

    ''' <summary>
    ''' The value kept for the key; without one, the default (the setting kept with an empty key)
    ''' when it is asked for, else an empty value. Nothing when neither is kept.
    ''' </summary>
    Public Function Find(Store As Store, SettingType As Integer, SettingKey As String, SettingID As Integer, ReturnDefault As Boolean) As Object
        Dim Candidates = Store.Elements("Setting").Where(Function(o) CInt(o.@Type) = SettingType AndAlso CInt(o.@Id) = SettingID).ToList
        Dim Own = Candidates.FirstOrDefault(Function(o) String.Equals(o.@Key, SettingKey, StringComparison.OrdinalIgnoreCase))
        If Own IsNot Nothing Then Return Own.@Value
        If Not ReturnDefault Then Return String.Empty
        Dim [Default] = Candidates.FirstOrDefault(Function(o) o.@Key = String.Empty)
        Return If([Default] Is Nothing, Nothing, [Default].@Value)
    End Function

End Module
