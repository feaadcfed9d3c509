' Declares a WCF service contract for reading settings: a single value by type, key and ID
' returned as an untyped Object, a typed customer setting record, and pages of entity-local
' settings found through search options.
Imports System.ServiceModel
Imports Elsazo.Core
<ServiceContract()>
Public Interface ISettingService


    <OperationContract()>
    Function GetSetting(SettingType As Int32, SettingKey As String, SettingID As Int32, Optional ReturnDefault As Boolean = True) As Object


    <OperationContract()>
    Function GetCustomerSetting(SettingType As Int32, Entity As String, CustomerID As Int32, SettingID As Int32, Optional ReturnDefault As Boolean = True) As SystemCustomerSettingRecord

    <OperationContract()>
    Function SearchEntityLocalSettings(SearchOptions As SearchOptions,
                        Optional PageSize As Integer = 0,
                        Optional PageIndex As Integer = 0) As List(Of EntityLocalSettings)

End Interface
