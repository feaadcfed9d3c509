''' <summary>
''' Gathers everything needed for one article notification message in a flat object. It holds who
''' receives it, the subject and body, the class, category and subcategory concerned, and access and
''' scope strings. None of the properties validates or derives anything, so the numeric ids and
''' their matching name strings stay consistent only if the filling code sets both.
''' </summary>
Public Class ArticleEmailNotificationDetails

    Private _UserID As String

    ''' <summary>
    ''' UserID, Email and FullName identify the recipient and are independent strings; Email is not
    ''' checked for format.
    ''' </summary>
    Public Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(value As String)
            _UserID = value
        End Set
    End Property

    Private _Email As String

    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(value As String)
            _Email = value
        End Set
    End Property

    Private _FullName As String

    Public Property FullName() As String
        Get
            Return _FullName
        End Get
        Set(value As String)
            _FullName = value
        End Set
    End Property

    Private _Body As String

    ''' <summary>
    ''' Body and Subject are stored as given; nothing here builds them from a template.
    ''' </summary>
    Public Property Body() As String
        Get
            Return _Body
        End Get
        Set(value As String)
            _Body = value
        End Set
    End Property

    Private _Subject As String

    Public Property Subject() As String
        Get
            Return _Subject
        End Get
        Set(value As String)
            _Subject = value
        End Set
    End Property

    Private _SubCategory As Integer

    ''' <summary>
    ''' SubCategory, Class and Category are bare integer ids, each paired with a separate name
    ''' property further down that is not looked up from them.
    ''' </summary>
    Public Property SubCategory() As Integer
        Get
            Return _SubCategory
        End Get
        Set(value As Integer)
            _SubCategory = value
        End Set
    End Property

    Private _Class As Integer

    Public Property [Class]() As Integer
        Get
            Return _Class
        End Get
        Set(value As Integer)
            _Class = value
        End Set
    End Property

    Private _Category As Integer

    Public Property Category() As Integer
        Get
            Return _Category
        End Get
        Set(value As Integer)
            _Category = value
        End Set
    End Property

    Private _ClassName As String

    Public Property ClassName() As String
        Get
            Return _ClassName
        End Get
        Set(value As String)
            _ClassName = value
        End Set
    End Property

    Private _ArticleNotificationTemplate As Global.System.Nullable(Of System.Guid)

    ''' <summary>
    ''' Same nullable Guid type as ArticleClass.ArticleNotificationTemplate; an unassigned value
    ''' reads as Nothing.
    ''' </summary>
    Public Property ArticleNotificationTemplate() As Global.System.Nullable(Of System.Guid)
        Get
            Return _ArticleNotificationTemplate
        End Get
        Set(value As Global.System.Nullable(Of System.Guid))
            _ArticleNotificationTemplate = value
        End Set
    End Property

    Private _CatName As String

    ''' <summary>
    ''' CatName and SubCatName are not filled from Category or SubCategory; each must be set
    ''' directly.
    ''' </summary>
    Public Property CatName() As String
        Get
            Return _CatName
        End Get
        Set(value As String)
            _CatName = value
        End Set
    End Property

    Private _SubCatName As String

    Public Property SubCatName() As String
        Get
            Return _SubCatName
        End Get
        Set(value As String)
            _SubCatName = value
        End Set
    End Property

    Private _Entity As String

    Public Property Entity() As String
        Get
            Return _Entity
        End Get
        Set(value As String)
            _Entity = value
        End Set
    End Property

    Private _AccessLevel As String

    ''' <summary>
    ''' AccessLevel and Scope are free strings with no fixed set of values enforced here.
    ''' </summary>
    Public Property AccessLevel() As String
        Get
            Return _AccessLevel
        End Get
        Set(value As String)
            _AccessLevel = value
        End Set
    End Property

    Private _Scope As String

    Public Property Scope() As String
        Get
            Return _Scope
        End Get
        Set(value As String)
            _Scope = value
        End Set
    End Property


    Private _GUID As Guid
    ''' <summary>
    ''' Non-nullable, so an unassigned instance holds the default Guid rather than Nothing.
    ''' </summary>
    Public Property GUID() As Guid
        Get
            Return Me._GUID
        End Get
        Set(value As Guid)
            Me._GUID = value
        End Set
    End Property

End Class
