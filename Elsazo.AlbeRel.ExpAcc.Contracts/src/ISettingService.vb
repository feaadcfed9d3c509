Imports Elsazo.Core
Imports System.ServiceModel
Imports Elsazo.AlbeRel.ExpAcc.Contracts.Entities
Imports System.Runtime.Serialization


''' <summary>
''' Both operations return Object, so callers must cast the result, and its runtime type must be
''' serializable.
''' </summary>
<ServiceContract()> _
Public Interface ISettingService
    ''' <summary>
    ''' Returns the company ID of the given company  
    ''' </summary>
    <OperationContract()> _
    Function GetEntityId(ByVal Entity As String) As Object

    ''' <summary>
    ''' Gets a setting value based on a related settings
    ''' </summary>
    <OperationContract()> _
    Function GetSetting(ByVal SettingType As SettingType, ByVal SettingKey As String, ByVal SettingID As Integer, Optional ByVal ReturnDefault As Boolean = True) As Object

End Interface

''' <summary>
''' No member has the value 0, so an uninitialised SettingType cannot be serialized. Any new member
''' needs EnumMember to cross the wire.
''' </summary>
<DataContract()> _
Public Enum SettingType
    <EnumMember()> EntityLevelSetting = 1
    <EnumMember()> CountryLevelSetting = 2
    <EnumMember()> UserLevelSetting = 3
End Enum
