' Wraps a function's result together with its error messages for data-contract serialization.
Imports System.Runtime.Serialization

<DataContract(Name:="FunctionResponseUsing{0}")>
Public Class FunctionResponse(Of T)
    <DataMember> _
    Public Property ReturnedValue As T = Nothing
    <DataMember> _
    Public Property HasErrors As Boolean
        Get
            ' Null and empty Errors both give False; the empty Private Set discards any
            ' deserialized value.
            Return _Errors IsNot Nothing AndAlso _Errors.Count > 0
        End Get
        Private Set
        End Set
    End Property

    <DataMember> _
    Public Property Errors As List(Of String) = Nothing

End Class
