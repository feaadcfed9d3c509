Imports System.Runtime.Serialization

''' <summary>
''' Thrown when the ProxySettings Config Section is requested but it has been incorrectly configured.
''' </summary>
<Serializable()> _
Public Class InvalidProxySettingsConfigSectionException
    Inherits BaseException

    ''' <summary>
    ''' The contract name for which we are supposed to create a binding for.
    ''' </summary>
    Public ContractName As String

    ''' <summary>
    ''' Initializes a new instance of the <see cref="InvalidProxySettingsConfigSectionException" /> class.
    ''' </summary>
    ''' <param name="ContractName">The contract name for which we are attempting to create a binding for.</param>
    Public Sub New(ContractName As String)
        Me.ContractName = ContractName
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="InvalidProxySettingsConfigSectionException" /> class.
    ''' </summary>
    ''' <param name="si">The SerializationInfo.</param>
    ''' <param name="sc">The StreamingContext.</param>
    Public Sub New(ByVal si As SerializationInfo, ByVal sc As StreamingContext)
        MyBase.New(si, sc)
        ContractName = si.GetString("ContractName")
    End Sub

    ''' <summary>
    ''' Populates a <see cref="T:System.Runtime.Serialization.SerializationInfo" /> with the data needed to serialize the target object.
    ''' </summary>
    ''' <param name="info">The <see cref="T:System.Runtime.Serialization.SerializationInfo" /> to populate with data.</param>
    ''' <param name="context">The destination (see <see cref="T:System.Runtime.Serialization.StreamingContext" />) for this serialization.</param>
    ''' <exception cref="T:System.Security.Permissions.SecurityPermission">
    ''' The caller does not have the required permission.
    ''' </exception>
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.GetObjectData(info, context)
        info.AddValue("ContractName", ContractName)
    End Sub
End Class
