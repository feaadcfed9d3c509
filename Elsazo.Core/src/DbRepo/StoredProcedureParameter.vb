' Describes one stored procedure parameter by name, value and
' StoredProcedureParameterDirectionEnum direction, set together through the constructor or one at
' a time through the properties.
Namespace DbRepo

    Public Class StoredProcedureParameter

        Public Sub New()
        End Sub

        Public Sub New(Name As String, Value As Object, Direction As StoredProcedureParameterDirectionEnum)
            _Name = Name
            _Value = Value
            _Direction = Direction
        End Sub

        Public Property Name As String

        Public Property Value As Object

        Public Property Direction As StoredProcedureParameterDirectionEnum

    End Class

End Namespace
