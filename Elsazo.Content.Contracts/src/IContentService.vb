' Defines the WCF service contract for reading and recording article content: adding activities,
' discussions and subscriptions, fetching single articles or their attachments, and searching
' every related entity. Most operations are paged searches with one shared shape: a SearchQuery
' filter, optional OrderByOptions, sometimes a list of Includes, a page size and index, and a
' ByRef RecordCount whose value the service sends back with the reply. Results come back as lists
' of Elsazo.Core entities or of the CategorySubscription, SubcategorySubscription,
' ClassSubscription and ManageCategory rows defined alongside. GetArticleClassAndCategory returns
' nothing directly and instead fills ArticleClass and ArticleCategory through its ByRef
' parameters.
Imports System.ServiceModel
Imports Elsazo.Core

''' <summary>
''' ServiceContract exposes the interface through WCF, and only members marked OperationContract
''' become operations; every member here carries that mark, so deleting one hides the method from
''' clients without any compile error.
''' </summary>
<ServiceContract()>
Public Interface IContentService

    ''' <summary>
    ''' The ArticleActivity is serialized into the request, so anything the service sets on it, such
    ''' as a key, stays on the server; the Sub gives the caller nothing to read back.
    ''' </summary>
    <OperationContract()>
    Sub AddArticleActivity(ByVal ArticleActivity As ArticleActivity)

    ''' <summary>
    ''' Same one-way shape as AddArticleActivity: the discussion travels by value and the reply
    ''' carries no result.
    ''' </summary>
    <OperationContract()>
    Sub AddArticleDiscussion(ByVal ArticleDiscussion As ArticleDiscussion)

    ''' <summary>
    ''' Adds a whole subscription record, whereas ManageArticleSubscriptions on the management
    ''' contract takes subscriber, class, category and subcategory IDs instead.
    ''' </summary>
    <OperationContract()>
    Sub AddArticleSubscription(ByVal ArticleSubscription As ArticleSubscription)

    ''' <summary>
    ''' Removes one subscription by integer key; nothing is returned, so whether the ID existed is
    ''' not reported unless the service raises a fault.
    ''' </summary>
    <OperationContract()>
    Sub DeleteArticleSubscription(ByVal ID As Integer)

    ''' <summary>
    ''' Return articles attachment info
    ''' </summary>
    ''' <param name="ArticleGuid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <OperationContract()>
    Function GetArticleAttachments(ByVal ArticleGuid As Guid) As String

    ''' <summary>
    ''' Retrieves Class and Category of a specified article
    ''' </summary>
    ''' <param name="ArticleGUID"></param>
    ''' <param name="ArticleClass"></param>
    ''' <param name="Category"></param>
    ''' <remarks></remarks>
    <OperationContract()>
    Sub GetArticleClassAndCategory(ByVal ArticleGUID As String, ByRef ArticleClass As ArticleClass, ByRef Category As ArticleCategory)

    ''' <summary>
    ''' Retrieves an article matching the specified unique identifier and logs the 
    ''' activity performed by the user.
    ''' </summary>
    ''' <param name="GUID"></param>
    ''' <param name="UniqueGUID"></param>
    ''' <param name="UserID"></param>
    ''' <param name="LogActivity"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <OperationContract()>
    Function GetArticleAndLogActivity(ByVal UserID As String, Optional ByVal GUID As String = "", Optional ByVal UniqueGUID As String = "", Optional ByVal LogActivity As Boolean = True) As Article

    ''' <summary>
    ''' Takes a category ID rather than an article key and returns the localized content rows the
    ''' service finds for that category.
    ''' </summary>
    <OperationContract()>
    Function GetArticleLocalizedContent(ByVal Category As Integer) As List(Of ArticleLocalizedContent)

    ''' <summary>
    ''' Return the list of subcategories and their associated articles
    ''' </summary>
    ''' <param name="Classes"></param>
    ''' <param name="Categories"></param>
    ''' <param name="Subcategories"></param>
    ''' <param name="Scope"></param>
    ''' <param name="MaximiumNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <OperationContract()>
    Function GetArticleSubcategoryItems(
                                        ByVal UserID As String,
                                        ByVal Entity As String,
                                        ByVal AccessLevel As String,
                                        ByVal Classes As IEnumerable(Of Integer),
                                        ByVal Categories As IEnumerable(Of Integer),
                                        ByVal Subcategories As IEnumerable(Of Integer),
                                        ByVal Scope As String,
                                        ByVal MaximiumNumber As Integer,
                                        ByVal OrderBy As String) As List(Of ArticleSubcategoryItem)

    ''' <summary>
    ''' Unlike GetArticleAttachments, this takes a language and scope; a VB caller that omits
    ''' Language sends "en" and an omitted Scope sends an empty string, because optional defaults
    ''' are filled in by the caller's compiler.
    ''' </summary>
    <OperationContract()>
    Function GetLocalizedArticleAttachments(ByVal GUID As Guid, Optional ByVal Language As String = "en", Optional ByVal Scope As String = "") As String

    ''' <summary>
    ''' Count is the only input, and the contract itself sets no bound or default for it.
    ''' </summary>
    <OperationContract()>
    Function GetTopArticlesHits(ByVal Count As Integer) As List(Of TopArticleHits)

#Region "Article Activity"

    ''' <summary>
    ''' First of the paged searches: Query filters, OrderBy sorts, Includes is a list of names
    ''' handed to the service, PageSize and PageIndex pick a page, and RecordCount comes back by
    ''' reference. Omitted values go out as Nothing or 0, and what 0 means is decided by the
    ''' service.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleActivities(ByVal Query As SearchQuery,
                                     Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                                     Optional ByVal Includes As List(Of String) = Nothing,
                                     Optional ByVal PageSize As Integer = 0,
                                     Optional ByVal PageIndex As Integer = 0,
                                     Optional ByRef RecordCount As Integer = 0) As List(Of ArticleActivity)

#End Region

#Region "Article Attachment Property"

    ''' <summary>
    ''' Same paged pattern as SearchArticleActivities; a VB caller must pass RecordCount as a
    ''' variable, because a literal passed ByRef loses the returned value.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleAttachmentProperty(ByVal Query As SearchQuery,
                            Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                            Optional ByVal Includes As List(Of String) = Nothing,
                            Optional ByVal PageSize As Integer = 0,
                            Optional ByVal PageIndex As Integer = 0,
                            Optional ByRef RecordCount As Integer = 0) As List(Of ArticleAttachmentProperty)

#End Region


#Region "Article Attachment PropertyName"

    ''' <summary>
    ''' No Includes parameter here, so PageSize is the third positional argument rather than the
    ''' fourth; calling with named arguments keeps code working across the search methods.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleAttachmentPropertyName(ByVal Query As SearchQuery,
                            Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                           Optional ByVal PageSize As Integer = 0,
                           Optional ByVal PageIndex As Integer = 0,
                           Optional ByRef RecordCount As Integer = 0) As List(Of ArticleAttachmentPropertyName)

#End Region

#Region "Article Category"

    ''' <summary>
    ''' Category search with Includes; ArticleCategory is also the ByRef output type of
    ''' GetArticleClassAndCategory.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleCategory(ByVal Query As SearchQuery,
                            Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                            Optional ByVal Includes As List(Of String) = Nothing,
                            Optional ByVal PageSize As Integer = 0,
                            Optional ByVal PageIndex As Integer = 0,
                            Optional ByRef RecordCount As Integer = 0) As List(Of ArticleCategory)


#End Region

#Region "Article Category Category Owner"

    ''' <summary>
    ''' Owner search without Includes; owners are added and removed through AddCategoryOwner and
    ''' DeleteCategoryOwner on the management contract.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleCategoryOwner(ByVal Query As SearchQuery,
                           Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                           Optional ByVal PageSize As Integer = 0,
                           Optional ByVal PageIndex As Integer = 0,
                           Optional ByRef RecordCount As Integer = 0) As List(Of ArticleCategoryOwner)

#End Region

#Region "Article Class"

    ''' <summary>
    ''' Class search with Includes; the same ClassID appears on CategorySubscription and
    ''' SubcategorySubscription rows.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleClasses(ByVal Query As SearchQuery,
                                  Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                                  Optional ByVal Includes As List(Of String) = Nothing,
                                  Optional ByVal PageSize As Integer = 0,
                                  Optional ByVal PageIndex As Integer = 0,
                                  Optional ByRef RecordCount As Integer = 0) As List(Of ArticleClass)


#End Region

#Region "Article Discussion"

    ''' <summary>
    ''' Discussion search with Includes; discussions are written through AddArticleDiscussion and
    ''' UpdateArticleDiscussion.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleDiscussion(ByVal Query As SearchQuery,
                                     Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                                     Optional ByVal Includes As List(Of String) = Nothing,
                                     Optional ByVal PageSize As Integer = 0,
                                     Optional ByVal PageIndex As Integer = 0,
                                     Optional ByRef RecordCount As Integer = 0) As List(Of ArticleDiscussion)

#End Region

#Region "Article Localization"

    ''' <summary>
    ''' Returns ArticleLocalization entities without Includes, while SearchLocalizedArticle returns
    ''' the separate vArticleLocalization type.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleLocalization(ByVal Query As SearchQuery,
                                  Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                                  Optional ByVal PageSize As Integer = 0,
                                  Optional ByVal PageIndex As Integer = 0,
                                  Optional ByRef RecordCount As Integer = 0) As List(Of ArticleLocalization)

#End Region

#Region "Articles"

    ''' <summary>
    ''' Same signature as SearchArticles on IContentManagementService, but the two are separate
    ''' contracts, so a client proxy built for one cannot call the other's operation.
    ''' </summary>
    <OperationContract()>
    Function SearchArticles(ByVal Query As SearchQuery,
                            Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                            Optional ByVal Includes As List(Of String) = Nothing,
                            Optional ByVal PageSize As Integer = 0,
                            Optional ByVal PageIndex As Integer = 0,
                            Optional ByRef RecordCount As Integer = 0) As List(Of Article)

#End Region

#Region "Articles Subcategory"

    ''' <summary>
    ''' Returns ArticleSubcategory entities; GetArticleSubcategoryItems differs by taking explicit
    ''' class, category and subcategory lists with a maximum count instead of a SearchQuery.
    ''' </summary>
    <OperationContract()>
    Function SearchArticlesSubcategory(ByVal Query As SearchQuery,
                                  Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                                  Optional ByVal Includes As List(Of String) = Nothing,
                                  Optional ByVal PageSize As Integer = 0,
                                  Optional ByVal PageIndex As Integer = 0,
                                  Optional ByRef RecordCount As Integer = 0) As List(Of ArticleSubcategory)

#End Region

#Region "Article Subscription"

    ''' <summary>
    ''' Subscription search without Includes, alongside AddArticleSubscription,
    ''' DeleteArticleSubscription and UpdateArticleSubscription.
    ''' </summary>
    <OperationContract()>
    Function SearchArticleSubscription(ByVal Query As SearchQuery,
                           Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                           Optional ByVal PageSize As Integer = 0,
                           Optional ByVal PageIndex As Integer = 0,
                           Optional ByRef RecordCount As Integer = 0) As List(Of ArticleSubscription)


    ''' <summary>
    ''' Returns CategorySubscription summaries whose NumberOfSubs is nullable, so a caller must
    ''' treat Nothing separately from zero.
    ''' </summary>
    <OperationContract()>
    Function SearchCategorySubscriptions(ByVal Query As SearchQuery,
                          Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                          Optional ByVal PageSize As Integer = 0,
                          Optional ByVal PageIndex As Integer = 0,
                          Optional ByRef RecordCount As Integer = 0) As List(Of CategorySubscription)

#End Region

#Region "Class Subscription"

    ''' <summary>
    ''' Returns ClassSubscription rows; their count property is spelled NumberOFSubs, which VB code
    ''' matches case-insensitively but serialized names keep exactly as written.
    ''' </summary>
    <OperationContract()>
    Function SearchClassSubscriptions(ByVal Query As SearchQuery,
                                      Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                                      Optional ByVal PageSize As Integer = 0,
                                      Optional ByVal PageIndex As Integer = 0,
                                      Optional ByRef RecordCount As Integer = 0) As List(Of ClassSubscription)

#End Region

#Region "Localized Article"

    ''' <summary>
    ''' Only search with an extra flag: EditorChoice comes last, defaults to False and is sent with
    ''' every call, and the result type is vArticleLocalization rather than ArticleLocalization.
    ''' </summary>
    <OperationContract()>
    Function SearchLocalizedArticle(ByVal Query As SearchQuery,
                           Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                          Optional ByVal PageSize As Integer = 0,
                           Optional ByVal PageIndex As Integer = 0,
                           Optional ByRef RecordCount As Integer = 0,
                           Optional EditorChoice As Boolean = False) As List(Of vArticleLocalization)

#End Region

#Region "Manage Categories"

    ''' <summary>
    ''' Returns ManageCategory rows holding a category with its class name, owners text, message
    ''' count and last message date; MessagesCount and LastMessage are nullable and may come back as
    ''' Nothing.
    ''' </summary>
    <OperationContract()> _
    Function SearchManageCategory(ByVal Query As SearchQuery,
                           Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                           Optional ByVal PageSize As Integer = 0,
                           Optional ByVal PageIndex As Integer = 0,
                   Optional ByRef RecordCount As Integer = 0) As List(Of ManageCategory)

#End Region

#Region "Subcategory Subscription"

    ''' <summary>
    ''' Subcategory summaries carry the subcategory name, the parent category ID and name, and the
    ''' class ID and name, so one row can be shown without a further lookup.
    ''' </summary>
    <OperationContract()>
    Function SearchSubcategorySubscriptions(ByVal Query As SearchQuery,
                          Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                          Optional ByVal PageSize As Integer = 0,
                          Optional ByVal PageIndex As Integer = 0,
                          Optional ByRef RecordCount As Integer = 0) As List(Of SubcategorySubscription)

#End Region

    ''' <summary>
    ''' Updated the metadata for an article discussion
    ''' </summary>
    ''' <param name="Updated"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub UpdateArticleDiscussion(ByVal Updated As ArticleDiscussion)

    ''' <summary>
    ''' Updated the metadata for an article subscription
    ''' </summary>
    ''' <param name="Updated"></param>
    ''' <remarks></remarks>
    <OperationContract()>
    Sub UpdateArticleSubscription(ByVal Updated As ArticleSubscription)

    ''' <summary>
    ''' Takes a typed Guid, where GetArticleAndLogActivity takes strings; Scope and Culture have no
    ''' defaults, and an omitted Includes is sent as Nothing.
    ''' </summary>
    <OperationContract()>
    Function GetArticleByUniqueGUID(ByVal UniqueGUID As Guid, ByVal Scope As String, ByVal Culture As String, Optional ByVal Includes As List(Of String) = Nothing) As Article

    ''' <summary>
    ''' Simplest single lookup: only the article Guid, with no scope, culture, includes or user, so
    ''' nothing about the caller is passed for logging.
    ''' </summary>
    <OperationContract()>
    Function GetArticleByGUID(ByVal GUID As Guid) As Article

End Interface
