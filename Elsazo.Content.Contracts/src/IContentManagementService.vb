Imports System.ServiceModel
Imports Elsazo.Core
Imports Elsazo.Core.Workflow

''' <summary>
''' WCF requires each operation name to be unique across this contract and any service contract
''' it inherits. A new name here must not repeat one from IWorkflowForm.
''' </summary>
<ServiceContract()>
Public Interface IContentManagementService
    Inherits IWorkflowForm

    #Region "Article"

    ''' <summary>
    ''' Adds start data for the article
    ''' </summary>
    ''' <param name="Category"></param>
    ''' <param name="SupersedesGUID"></param>
    ''' <param name="UserID"></param>
    ''' <param name="AccessLevel"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Function AddArticle(ByVal Category As Integer, ByVal SupersedesGUID As String, ByVal UserID As String, ByVal AccessLevel As String, ByVal Entity As String) As CallResponse

    ''' <summary>
    ''' Subs in this contract are not marked IsOneWay, so callers still wait for the reply and
    ''' receive any fault. The empty ArticleLanguage default is applied by the compiler of a
    ''' caller that uses this interface. A proxy generated from service metadata keeps no
    ''' default.
    ''' </summary>
    <OperationContract()> _
    Sub AddContent(ByVal ArticleGUID As Guid, Optional ByVal ArticleLanguage As String = "")

    ''' <summary>
    ''' Adds or Updates the content of the article
    ''' </summary>
    ''' <param name="ArticleGUID"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Function AddContentTree(ByVal ArticleGUID As Guid, Optional ByVal ArticleLanguage As String = "") As String
    ''' <summary>
    ''' Delete Article PJ-045
    ''' </summary>
    ''' <param name="ArticleGUID"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub DeleteArticle(ByVal ArticleGUID As Guid)

    ''' <summary>
    ''' Same signature as SearchArticles on IContentService. RecordCount is ByRef, so WCF
    ''' returns its new value in the reply. A caller that omits it passes a temporary, and the
    ''' count is discarded.
    ''' </summary>
    <OperationContract()> _
    Function SearchArticles(ByVal Query As SearchQuery,
                            Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing,
                            Optional ByVal Includes As List(Of String) = Nothing,
                            Optional ByVal PageSize As Integer = 0,
                            Optional ByVal PageIndex As Integer = 0,
                   Optional ByRef RecordCount As Integer = 0) As List(Of Article)

    #End Region

    #Region "ArticleAttachmentProperty"

    ''' <summary>
    ''' Add properties for the article's attachments
    ''' </summary>
    ''' <remarks></remarks>
    <OperationContract()> _
    Function AddArticleAttachmentProperty(ByVal ArticleLocalization As ArticleAttachmentProperty) As CallResponse


    ''' <summary>
    ''' Delete properties for the article's attachments
    ''' </summary>
    ''' <param name="ArticleGUID"></param>
    ''' <param name="AttachmentName"></param>
    ''' <param name="Culture"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub DeleteArticleAttachmentProperty(ByVal ArticleGUID As Guid, AttachmentName As String, Culture As String)

    ''' <summary>
    ''' This overload shares its name with the one above, which WCF does not allow within one
    ''' contract. Name gives it the wire name DeleteByID; without it, building the service
    ''' description fails when the host opens. Generated proxies expose it as DeleteByID.
    ''' </summary>
    <OperationContract(Name:="DeleteByID")>
    Sub DeleteArticleAttachmentProperty(ByVal ID As Integer)

    ''' <summary>
    ''' Updates the metadata for an article and its associated files/documents
    ''' </summary>
    ''' <param name="Updated"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub UpdateArticleAttachmentProperty(ByVal Updated As ArticleAttachmentProperty)

    #End Region

    #Region "ArticleAttachmentPropertyName"

    ''' <summary>
    ''' Add metadata for the article attachment names
    ''' </summary>
    ''' <param name="ArticleLocalization"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub AddArticleAttachmentPropertyName(ByVal ArticleLocalization As ArticleAttachmentPropertyName)


    ''' <summary>
    ''' Only one operation has this name, so no Name is set. A second overload would need one,
    ''' as DeleteArticleAttachmentProperty does.
    ''' </summary>
    <OperationContract()>
    Sub DeleteArticleAttachmentPropertyName(ByVal ID As Integer)


    ''' <summary>
    ''' Updated the metadata for an article attachment 
    ''' </summary>
    ''' <param name="Updated"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub UpdateArticleAttachmentPropertyName(ByVal Updated As ArticleAttachmentPropertyName)

    #End Region

    #Region "ArticleCategoryOwner"

    ''' <summary>
    ''' Adds a new owner for the selected category
    ''' </summary>
    ''' <param name="ArticleCategoryOwner"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub AddCategoryOwner(ByVal ArticleCategoryOwner As ArticleCategoryOwner)

    ''' <summary>
    ''' Delete Category owner PJ-058
    ''' </summary>
    ''' <param name="OwnerID"></param>
    ''' <param name="CategoryID"></param>
    ''' <param name="UserID"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub DeleteCategoryOwner(ByVal OwnerID As Integer, ByVal CategoryID As Integer, ByVal UserID As Integer)

    #End Region

    #Region "ArticleLocalization"

    ''' <summary>
    ''' Adds a new localization
    ''' </summary>
    ''' <param name="ArticleLocalization"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Function AddArticleLocalization(ByVal ArticleLocalization As ArticleLocalization) As CallResponse

    ''' <summary>
    ''' Deletes a localization
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub DeleteArticleLocalization(ByVal ID As Integer)

    ''' <summary>
    ''' Updates a localization
    ''' </summary>
    ''' <param name="Updated"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub UpdateArticleLocalization(ByVal Updated As ArticleLocalization)

    #End Region

    #Region "ArticleSuscription"

    ''' <summary>
    ''' Takes the subscriber as a type and a string ID rather than an ArticleSubscription. None
    ''' of the six values is optional.
    ''' </summary>
    <OperationContract()>
    Sub ManageArticleSubscriptions(ByVal SubscriberType As String,
                                   ByVal SubscriberID As String,
                                   ByVal ClassID As Integer,
                                   ByVal CatID As Integer,
                                   ByVal SubCatID As Integer,
                                   ByVal NewsLetterSubscriptionMethod As Integer)

    #End Region

    #Region "Content Management Workflow"

    ''' <summary>
    ''' Move start article to next step to submit it for review
    ''' </summary>
    ''' <param name="Updated"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Function SubmitArticle(ByVal Updated As Article, Optional ByVal IsAdmin As Boolean = False) As CallResponse

    ''' <summary>
    ''' Updates the article info
    ''' </summary>
    ''' <param name="Updated"></param>
    ''' <remarks></remarks>
    <OperationContract()> _
    Sub UpdateArticle(ByVal Updated As Article)

    #End Region

    ''' <summary>
    ''' Takes SearchOptions rather than SearchQuery and has no OrderBy or Includes. A query
    ''' built for the other search operations cannot be passed here.
    ''' </summary>
    <OperationContract()> _
    Function SearchLanguages(ByVal Query As SearchOptions,
                           Optional ByVal PageSize As Integer = 0,
                           Optional ByVal PageIndex As Integer = 0,
                           Optional ByRef RecordCount As Integer = 0) As List(Of Language)


End Interface
