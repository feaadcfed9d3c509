' Pairs an integer identifier with a status text as a serializable data contract under the shared
' namespace constant.
Imports System.ServiceModel
Imports System.Runtime.Serialization

<DataContract(NameSpace:=Constants.NOUNS.NS_ELSAZO_REACH_8_v1_0)>
<Serializable()>
Public Class AccountStatus

    Public Sub New()

    End Sub

    <DataMember()>
    Public Property AccountStatusID As Integer

    <DataMember()>
    Public Property Status As String

End Class
