''' <summary>
''' Models an article as a flat record of scalar values for identity, categorization, content,
''' scheduling and audit, plus navigation properties to an ArticleCategory, an Employee and four
''' child collections. The child types shown link back through an ArticleGUID value rather than the
''' integer ID. The constructor creates the collections, so children can be added to any newly built
''' instance.
''' </summary>
Public Class Article

    Public Sub New()

        ' Each collection starts as an empty HashSet, so Add and enumeration work without null
        ' checks; Add on a set skips an item equal to one it already holds.
        ArticleActivities = New HashSet(Of ArticleActivity)
        ArticleLocalizations = New HashSet(Of ArticleLocalization)
        ArticleDiscussions = New HashSet(Of ArticleDiscussion)
        ArticleAttachmentProperties = New HashSet(Of ArticleAttachmentProperty)
    End Sub

    Public Property ID() As Integer

    ''' <summary>
    ''' GUID has a hand-written backing field but no extra logic, so it behaves like the
    ''' auto-implemented properties and reads Guid.Empty until assigned.
    ''' </summary>
    Private _GUID As Guid
    Public Property GUID() As Guid
        Get
            Return _GUID
        End Get
        Set(ByVal value As Guid)
            _GUID = value
        End Set
    End Property

    Public Property UniqueGUID() As Guid

    ''' <summary>
    ''' Nullable, so Nothing is a valid state here, unlike GUID and UniqueGUID.
    ''' </summary>
    Public Property Supersedes() As Guid?

    Public Property Category() As Integer


    Public Property SubCategory() As Integer


    Public Property Scope() As String


    Public Property Subject() As String


    Public Property Body() As String

    Public Property PlaceOnTop() As Boolean

    Public Property EditorChoice() As Boolean

    Public Property VersionInfo() As String

    Public Property VersionNumber() As String


    Public Property AccessLevel() As String


    Public Property Status() As Short


    Public Property EmailNotification() As Boolean

    Public Property Reference() As String

    ''' <summary>
    ''' Both date bounds are nullable, so either may be left unset.
    ''' </summary>
    Public Property StartOn() As Date?

    Public Property ExpireBy() As Date?

    Public Property URL() As String

    Public Property DefaultCulture() As String


    Public Property KeywordsTag() As String


    Public Property DescriptionTag() As String


    Public Property Entity() As String


    Public Property TS() As Date


    Public Property CreatedBy() As String


    Public Property ModifiedDate() As Date

    Public Property ModifiedBy() As String


    ''' <summary>
    ''' Navigation members are Overridable, so a derived type can replace them; the collections keep
    ''' the constructor's HashSet unless another ICollection is assigned.
    ''' </summary>
    Public Overridable Property ArticlesCategory() As ArticleCategory

    Public Overridable Property ArticleActivities() As ICollection(Of ArticleActivity)

    Public Overridable Property ArticleLocalizations() As ICollection(Of ArticleLocalization)

    Public Overridable Property ArticleDiscussions() As ICollection(Of ArticleDiscussion)


    Public Overridable Property ArticleAttachmentProperties() As ICollection(Of ArticleAttachmentProperty)

    Public Overridable Property Employee() As Employee
End Class
