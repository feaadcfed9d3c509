Namespace Contracts.Responses
<Runtime.Serialization.DataContract(Name:="BaseResponse")>
Public MustInherit Class BaseResponse
    ' This is base class for all responses 
    ' If we need to add common Response properties 
    ' Add them here so it will apply to all responses 

    <Runtime.Serialization.DataMember(Name:="HasErrors", Order:=0)>
    Public Property HasErrors As Boolean

    ''' <summary>
    ''' Nothing here keeps Errors consistent with HasErrors; callers set both.
    ''' </summary>
    <Runtime.Serialization.DataMember(Name:="Errors", Order:=1)>
    Public Property Errors As String()

    ''' <summary>
    ''' Integer milliseconds cap at about 24.8 days.
    ''' </summary>
    <Runtime.Serialization.DataMember(Name:="ExecutionTimeInMilliseconds", Order:=2)>
    Public Property ExecutionTimeInMilliseconds As Integer

End Class
End Namespace
