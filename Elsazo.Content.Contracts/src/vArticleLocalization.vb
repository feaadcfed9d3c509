''' <summary>
''' Carries one flat record that joins localized text (Subject, Body, Culture, tags) with the
''' article's own fields (ArticleSubject, ArticleBody and the rest) and author and class details,
''' with no behavior of its own. The localized and article-level fields are separate properties that
''' the class never relates to each other. Supersedes, StartOn and ExpireBy are nullable, while
''' ArticleTS and ModifiedDate are plain Date values that read as Date.MinValue when left unset.
''' </summary>
Public Class vArticleLocalization
    Property Subject As String
    Property Body As String
    Property Culture As String
    Property KeywordsTag As String
    Property DescriptionTag As String
    Property SubCatName As String

    Property ArticleID As Int32
    Property [GUID] As System.Guid
    Property UniqueGUID As System.Guid
    Property Supersedes As System.Guid?
    Property Category As Int32
    Property SubCategory As Int32
    Property Scope As String
    Property ArticleSubject As String
    Property ArticleBody As String
    Property EditorChoice As Boolean
    Property PlaceOnTop As Boolean
    Property VersionInfo As String
    Property VersionNumber As String
    Property AccessLevel As String
    Property Status As Int16
    Property EmailNotification As Boolean
    Property Reference As String
    Property StartOn As System.DateTime?
    Property URL As String
    Property DefaultCulture As String
    Property ArticleKeywordTag As String
    Property ArticleDescriptionTag As String
    Property Entity As String
    Property ArticleTS As Date
    Property UserID As String
    Property ModifiedDate As Date
    Property ExpireBy As DateTime?

    Property ClassName As String
    Property [Class] As Integer
    Property FirstName As String
    Property LastName As String
    Property DisplayName As String
    Property CatName As String
End Class
