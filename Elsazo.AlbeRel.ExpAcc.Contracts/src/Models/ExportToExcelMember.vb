Namespace Models
    ''' <summary>
    ''' This type has no DataContract attribute, so the serializer includes every public read/write
    ''' property.
    ''' </summary>
    Public Class ExportToExcelMember
        ''' <summary>
        ''' The name of the SearchMember displayed to the end user
        ''' </summary>
        Public Property FriendlyName As String
        ''' <summary>
        ''' The name of the SearchMember that correspond to a function of the Uow.Managers 
        ''' </summary>
        Public Property FieldName As String
        ''' <summary>
        ''' A text field that hold the name of the property in the Data class 
        ''' </summary>
        Public Property SortedOrder As String
    End Class
End Namespace
