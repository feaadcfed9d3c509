' Code and message pair that fills BaseResponse.Notifications. Unrecognised incoming members are
' kept in ExtensionData, so they survive deserializing and serializing again.
Imports System.Runtime.Serialization

''' <summary>
''' Pinning the contract name and namespace fixes the wire identity whatever the class is called.
''' IsReference False writes instances inline without reference IDs.
''' </summary>
<DataContract(IsReference:=False, Name:="Notification", Namespace:="http://ws.quadetro.net/ReachAPI/v1/")>
Public Class Notification
    Implements IExtensibleDataObject

    Private _ExtensibleDataObject As ExtensionDataObject

    <DataMember()>
    Public Property Code As String

    <DataMember()>
    Public Property Message As String

    Public Property ExtensionData As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData
        Get
            Return _ExtensibleDataObject
        End Get
        Set(value As ExtensionDataObject)
            _ExtensibleDataObject = value
        End Set
    End Property
End Class
