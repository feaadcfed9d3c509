' Plain data holders for importing rows. An input object carries one field's display name, source
' name, raw value and the name of a validator class. A validation result collects error codes for
' that field. A row record holds a row number, error text and an integer result, and a summary
' type adds a description and an image to that record for display. A separate fixed name/value
' pair holds one setting.
Imports System.Drawing

Namespace BusinessEntities


    Public Class ImportFieldValidationInput

        Public Property DisplayName As String = String.Empty


        Public Property SourceFieldName As String = String.Empty

        Public Property UserSuppliedValue As Object = Nothing


        Public Property ValidatorClassName As String = String.Empty

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Arguments are stored exactly as given, with no Nothing checks, so the String.Empty
        ''' defaults only hold after the parameterless constructor.
        ''' </summary>
        Public Sub New(DisplayName As String, SourceFieldName As String, UserSuppliedValue As Object, ValidatorClassName As String)
            Me.DisplayName = DisplayName
            Me.UserSuppliedValue = UserSuppliedValue
            Me.SourceFieldName = SourceFieldName
            Me.ValidatorClassName = ValidatorClassName
        End Sub

    End Class

    Public Class ImportFieldValidationResult
        Public ReadOnly Property Result As Boolean
            Get
                ' Success means no collected errors: an empty list or a list set to Nothing both
                ' read as True.
                Return ErrorCodes Is Nothing OrElse ErrorCodes.Count = 0
            End Get
        End Property

        Public Property FieldName As String = String.Empty

        Public Property ErrorCodes As List(Of ErrorCode) = New List(Of ErrorCode)

    End Class

    Public Class ImportResultRecord
        Public Property RowNumber As Int32
        Public Property ErrorDescription As String
        Public Property Result As Int32
    End Class

    Public Class ImportSummary
        Public ReadOnly Property SettingName As String = String.Empty
        Public ReadOnly Property SettingValue As Object = Nothing
        Public Sub New(SettingName As String, SettingValue As Object)
            ' Read-only auto-properties are assigned through their backing fields, so this
            ' constructor is the only place the pair can be set.
            Me._SettingName = SettingName
            Me._SettingValue = SettingValue
        End Sub
    End Class

    Public Class ImportResultSummary
        Inherits ImportResultRecord
        Public Property ResultDescription As String
        Public Property Image As Image

    End Class

End Namespace
