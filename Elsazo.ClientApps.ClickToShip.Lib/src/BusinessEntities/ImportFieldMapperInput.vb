Namespace BusinessEntities

    ''' <summary>
    ''' What an IImportFieldMapper gets for one field: the mapped source column and the value the
    ''' user typed, if any.
    ''' </summary>
    Public Class ImportFieldMapperInput

        Public Property DisplayName As String = String.Empty

        Public Property SourceFieldName As String = String.Empty

        Public Property UserSuppliedValue As Object = Nothing

        Public Sub New(DisplayName As String, SourceFieldName As String, UserSuppliedValue As Object)
            Me.DisplayName = DisplayName
            Me.SourceFieldName = SourceFieldName
            Me.UserSuppliedValue = UserSuppliedValue
        End Sub

    End Class

End Namespace
