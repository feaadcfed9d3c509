' Defines the WCF service contract for article content: adding activities, discussions and
' subscriptions, reading articles and their attachments, and searching each content entity. Most
' searches come in pairs. The plain form returns a List synchronously and passes RecordCount back
' through a ByRef parameter. The form suffixed 2 returns a Task of SearchResult and has no ByRef
' parameter, since a VB Async implementation cannot take ByRef parameters. Optional parameter
' defaults are compiled only into VB callers of this interface; clients built from service
' metadata do not receive them.
Imports System.ServiceModel
''' <summary>
''' The Name argument publishes this contract as IContentService, so endpoints and clients see that
''' name rather than the VB interface name IContentServiceAsync.
''' </summary>
<ServiceContract(name:="IContentService")>
Public Interface IContentServiceAsync


    ''' <summary>
    ''' Each member needs OperationContract to be exposed by the service; a member without it would
    ''' stay on the VB interface but could not be called remotely.
    ''' </summary>
    <OperationContract()>
    Function AddArticleActivity(ArticleActivity As ArticleActivity) As Task

    <OperationContract()>
    Function AddArticleDiscussion(ArticleDiscussion As ArticleDiscussion) As Task

    <OperationContract()>
    Function AddArticleSubscription(ArticleSubscription As ArticleSubscription) As Task

    ''' <summary>
    ''' Deletion is by the subscription's Int32 ID, whereas adding and updating pass a whole
    ''' ArticleSubscription.
    ''' </summary>
    <OperationContract()>
    Function DeleteArticleSubscription(ID As Int32) As Task

    ''' <summary>
    ''' The article is identified by a Guid here, while GetArticleClassAndCategory takes its GUID as
    ''' a String, so callers must convert between the two forms.
    ''' </summary>
    <OperationContract()>
    Function GetArticleAttachments(ArticleGuid As Guid) As Task(Of String)

    ''' <summary>
    ''' Returns Object and hands the class and category back through ByRef parameters; it can use
    ''' ByRef only because it is synchronous.
    ''' </summary>
    <OperationContract()>
    Function GetArticleClassAndCategory(ArticleGUID As String, ByRef ArticleClass As ArticleClass, ByRef Category As ArticleCategory) As Object

    ''' <summary>
    ''' Task-returning counterpart of the member above: the class and category arguments are ByVal,
    ''' so anything meant for the caller comes back only in the GetArticleClassAndCategoryResult.
    ''' </summary>
    <OperationContract()>
    Function GetArticleClassAndCategory2(ArticleGUID As String, ArticleClass As ArticleClass, Category As ArticleCategory) As Task(Of GetArticleClassAndCategoryResult)

    ''' <summary>
    ''' UserID is required, while GUID and UniqueGUID default to empty strings and LogActivity
    ''' defaults to True, so a VB caller that omits LogActivity passes True.
    ''' </summary>
    <OperationContract()>
    Function GetArticleAndLogActivity(UserID As String, Optional GUID As String = "", Optional UniqueGUID As String = "", Optional LogActivity As Boolean = True) As Task(Of Article)

    <OperationContract()>
    Function GetArticleLocalizedContent(Category As Integer) As Task(Of List(Of ArticleLocalizedContent))

    ''' <summary>
    ''' WCF uses parameter names as message element names, so renaming a parameter here, including
    ''' the spelling MaximiumNumber, changes the wire contract. Classes, Categories and
    ''' Subcategories are sent as collections of Int32.
    ''' </summary>
    <OperationContract()>
    Function GetArticleSubcategoryItems(UserID As String, Entity As String, AccessLevel As String, Classes As IEnumerable(Of Int32), Categories As IEnumerable(Of Int32), Subcategories As IEnumerable(Of Int32), Scope As String, MaximiumNumber As Integer, OrderBy As String) As Task(Of List(Of ArticleSubcategoryItem))

    ''' <summary>
    ''' Language defaults to en and Scope to an empty string for compiled VB callers; the Guid
    ''' parameter is named GUID here, not ArticleGuid as in GetArticleAttachments.
    ''' </summary>
    <OperationContract()>
    Function GetLocalizedArticleAttachments(GUID As Guid, Optional Language As String = "en", Optional Scope As String = "") As Task(Of String)

    <OperationContract()>
    Function GetTopArticlesHits(Count As Integer) As Task(Of List(Of TopArticleHits))

    ''' <summary>
    ''' RecordCount is ByRef and comes after the paging parameters, so a caller passing it by
    ''' position must also supply PageSize and PageIndex, or else use a named argument.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleActivities(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleActivity)

    ''' <summary>
    ''' Takes the same query, ordering, includes and paging inputs as SearchArticleActivities but no
    ''' RecordCount. WCF requires each operation name in a contract to be unique, which is why the 2
    ''' suffix is needed instead of an overload.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleActivities2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleActivity))

    <OperationContract()>
    Function SearchArticleAttachmentProperty(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleAttachmentProperty)

    <OperationContract()>
    Function SearchArticleAttachmentProperty2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleAttachmentProperty))

    ''' <summary>
    ''' Unlike the attachment property search, this pair takes no Includes list, so PageSize
    ''' directly follows OrderBy and positional arguments sit one place earlier.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleAttachmentPropertyName(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleAttachmentPropertyName)

    <OperationContract()>
    Function SearchArticleAttachmentPropertyName2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleAttachmentPropertyName))

    <OperationContract()>
    Function SearchArticleCategory(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleCategory)

    <OperationContract()>
    Function SearchArticleCategory2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleCategory))

    ''' <summary>
    ''' The category owner search also omits Includes, as do the localization, subscription and
    ''' manage-category searches below; switching a positional call between the two kinds of search
    ''' shifts its arguments.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleCategoryOwner(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleCategoryOwner)

    <OperationContract()>
    Function SearchArticleCategoryOwner2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleCategoryOwner))

    <OperationContract()>
    Function SearchArticleClasses(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleClass)

    <OperationContract()>
    Function SearchArticleClasses2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleClass))

    <OperationContract()>
    Function SearchArticleDiscussion(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleDiscussion)

    <OperationContract()>
    Function SearchArticleDiscussion2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleDiscussion))

    <OperationContract()>
    Function SearchArticleLocalization(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleLocalization)

    <OperationContract()>
    Function SearchArticleLocalization2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleLocalization))

    ''' <summary>
    ''' Includes is a List(Of String) defaulting to Nothing, and OrderBy accepts any IEnumerable of
    ''' OrderByOptions, again defaulting to Nothing.
    ''' </summary>
    <OperationContract()>
    Function SearchArticles(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of Article)

    <OperationContract()>
    Function SearchArticles2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of Article))

    <OperationContract()>
    Function SearchArticlesSubcategory(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleSubcategory)


    <OperationContract()>
    Function SearchArticlesSubcategory2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional Includes As List(Of String) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleSubcategory))

    <OperationContract()>
    Function SearchArticleSubscription(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ArticleSubscription)

    <OperationContract()>
    Function SearchArticleSubscription2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ArticleSubscription))

    <OperationContract()>
    Function SearchCategorySubscriptions(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of CategorySubscription)

    <OperationContract()>
    Function SearchCategorySubscriptions2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of CategorySubscription))

    <OperationContract()>
    Function SearchClassSubscriptions(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ClassSubscription)

    <OperationContract()>
    Function SearchClassSubscriptions2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ClassSubscription))

    ''' <summary>
    ''' EditorChoice comes after RecordCount, so a caller reaching it by position must pass
    ''' RecordCount too. Its default of False applies only to compiled VB callers. The result type
    ''' is vArticleLocalization, not the ArticleLocalization returned by SearchArticleLocalization.
    ''' </summary>
    <OperationContract()>
    Function SearchLocalizedArticle(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0, Optional EditorChoice As Boolean = False) As List(Of vArticleLocalization)

    ''' <summary>
    ''' In this Task form EditorChoice directly follows PageIndex because there is no RecordCount,
    ''' so argument positions differ between the two forms.
    ''' </summary>
    <OperationContract()>
    Function SearchLocalizedArticle2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional EditorChoice As Boolean = False) As Task(Of Elsazo.Core.SearchResult(Of vArticleLocalization))

    <OperationContract()>
    Function SearchManageCategory(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of ManageCategory)

    <OperationContract()>
    Function SearchManageCategory2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of ManageCategory))

    <OperationContract()>
    Function SearchSubcategorySubscriptions(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0, Optional ByRef RecordCount As Integer = 0) As List(Of SubcategorySubscription)

    <OperationContract()>
    Function SearchSubcategorySubscriptions2(Query As Elsazo.Core.SearchQuery, Optional OrderBy As IEnumerable(Of Elsazo.Core.OrderByOptions) = Nothing, Optional ByVal PageSize As Int32 = 0, Optional ByVal PageIndex As Int32 = 0) As Task(Of Elsazo.Core.SearchResult(Of SubcategorySubscription))

    ''' <summary>
    ''' Updates pass the whole ArticleDiscussion rather than an ID and changed fields.
    ''' </summary>
    <OperationContract()>
    Function UpdateArticleDiscussion(Updated As ArticleDiscussion) As Task

    <OperationContract()>
    Function UpdateArticleSubscription(Updated As ArticleSubscription) As Task

    ''' <summary>
    ''' Scope and Culture are required here, unlike the optional Language and Scope of
    ''' GetLocalizedArticleAttachments; Includes defaults to Nothing.
    ''' </summary>
    <OperationContract()>
    Function GetArticleByUniqueGUID(UniqueGUID As Guid, Scope As String, Culture As String, Optional Includes As List(Of String) = Nothing) As Task(Of Article)

    ''' <summary>
    ''' Takes only a Guid, with no Scope, Culture or Includes, in contrast to
    ''' GetArticleByUniqueGUID.
    ''' </summary>
    <OperationContract()>
    Function GetArticleByGUID(GUID As Guid) As Task(Of Article)

End Interface
