Imports System.Runtime.Serialization

<Serializable()> _
<DataContract()> _
Public Class FilterByOptionsTyped(Of T)
    Inherits FilterByOptions

    ''' <summary>
    ''' Only narrows FilterFor to type T at compile time; the value goes unchanged to the base
    ''' constructor.
    ''' </summary>
    Public Sub New(MemberName As String, FilterOperator As FilterByOptions.FilterOperatorOptions, FilterFor As T)
        MyBase.New(MemberName, FilterOperator, FilterFor)
    End Sub
End Class
