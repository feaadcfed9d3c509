''' <summary>
''' Flat row that joins an article's full field set with its author's first and last name, for list
''' or grid use.
''' </summary>
Public Class ArticleSubcategoryItem

#Region "Properties"

    Public Property FirstName As String

    Public Property LastName As String

    Public Property ID As Integer

    Public Property GUID As System.Guid

    Public Property UniqueGUID As System.Guid

    ''' <summary>
    ''' Nullable Guid: Nothing when the article replaces no earlier one.
    ''' </summary>
    Public Property Supersedes As System.Nullable(Of System.Guid)

    Public Property Category As Integer

    Public Property SubCategory As Integer

    Public Property Scope As String

    Public Property Subject As String

    Public Property Body As String

    Public Property PlaceOnTop As Boolean

    Public Property EditorChoice As Boolean

    Public Property VersionInfo As String

    Public Property VersionNumber As String

    Public Property AccessLevel As String

    Public Property Status As Short

    Public Property EmailNotification As Boolean

    Public Property Reference As String

    ''' <summary>
    ''' StartOn and ExpireBy are both optional, so either end of the date window can be open.
    ''' </summary>
    Public Property StartOn As System.Nullable(Of Date)

    Public Property ExpireBy As System.Nullable(Of Date)

    Public Property URL As String

    Public Property DefaultCulture As String

    Public Property KeywordsTag As String

    Public Property DescriptionTag As String

    Public Property Entity As String

    Public Property TS As DateTime

    Public Property CreatedBy As String

    Public Property ModifiedDate As System.DateTime

    ''' <summary>
    ''' Brackets are required because Class is a Visual Basic keyword.
    ''' </summary>
    Public Property [Class] As Integer
    
    Public Property EmpEntity As String

#End Region

End Class
