' Describes a stored procedure call as a name plus its parameters, created empty or with both
' values at once.
Namespace DbRepo

    Public Class StoredProcedureInfo

        Public Sub New()
        End Sub

        Public Sub New(Name As String, Parameters As IEnumerable(Of StoredProcedureParameter))
            _Name = Name
            _Parameters = Parameters
        End Sub

        Public Property Name As String

        Public Property Parameters As IEnumerable(Of StoredProcedureParameter)

    End Class

End Namespace
