' Service contract for system settings, customer settings and container numbers. Each operation is
' also exposed as an HTTP GET that returns bare JSON. Each UriTemplate binds query-string values
' to parameters of the same name, so renaming only the parameter or only the template variable
' breaks the binding.
Imports System.ServiceModel
Imports System.ServiceModel.Web

<ServiceContract()>
Public Interface ISettingService
    ''' <summary>
    ''' The VB Optional default for ReturnDefault serves direct .NET callers only; HTTP requests
    ''' take the value from the query string.
    ''' </summary>
    <OperationContract()>
    <WebGet(ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="GetSetting?SettingType={SettingType}&SettingKey={SettingKey}&SettingID={SettingID}&ReturnDefault={ReturnDefault}")>
    Function GetSetting(ByVal SettingType As Integer, ByVal SettingKey As String, ByVal SettingID As Integer, Optional ByVal ReturnDefault As Boolean = True) As Object

    <OperationContract()>
    <WebGet(ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="GetCustomerSetting?SettingType={SettingType}&Entity={Entity}&CustomerID={CustomerID}&SettingID={SettingID}&ReturnDefault={ReturnDefault}")>
    Function GetCustomerSetting(ByVal SettingType As Integer, ByVal Entity As String, ByVal CustomerID As Integer, ByVal SettingID As Integer, Optional ByVal ReturnDefault As Boolean = True) As SystemCustomerSettingRecord

    <OperationContract()>
    <WebGet(ResponseFormat:=WebMessageFormat.Json, BodyStyle:=WebMessageBodyStyle.Bare, UriTemplate:="GenerateContainerNumber?Entity={Entity}&ParentContainer={ParentContainer}&UserID={UserID}")>
    Function GenerateContainerNumber(ByVal Entity As Long, Optional ByVal ParentContainer As String = "", Optional ByVal UserID As String = "System") As String

End Interface
