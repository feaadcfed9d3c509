' Fetches articles from the content service in a fixed set of subcategories, newest first by TS,
' and turns them into news records for the client. Each record takes the article body, its subject
' as the title, and a link built from the article GUID. NewsRecords is reset to an empty list at
' the start of each run. Callers therefore get an empty list rather than Nothing when no articles
' are found or the call fails, and CallResponse tells those two cases apart.
Imports Elsazo.Core.Components
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.Core
Imports Elsazo.Core.BaseProcess
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.Content.Contracts

Friend Class PGetNews
    Inherits BaseProcess

#Region "Fields"

    Private _ClientInfo As ClientInfo = Nothing
    Private _NewsRecords As List(Of NewsRecord) = Nothing
    Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing

#End Region

#Region "Properties"

    Friend ReadOnly Property NewsRecords() As List(Of NewsRecord)
        Get
            Return Me._NewsRecords
        End Get
    End Property

    Friend ReadOnly Property CallResponse() As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return Me._CallResponse
        End Get
    End Property

#End Region

#Region "Methods"

    Friend Sub New(ByVal ClientInfo As ClientInfo)
        _ClientInfo = ClientInfo
    End Sub

    ''' <summary>
    ''' Keeps callers from creating the process without client info.
    ''' </summary>
    Private Sub New()

    End Sub

    Protected Overrides Sub Process()

        _NewsRecords = New List(Of NewsRecord)
        _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Try
            Helpers.LogClientInfo(_ClientInfo, Elsazo.ClientApps.Lib.Framework.Common.Enumerations.LogLevel.Info)
            ' Articles match when their SubCategory equals any of these ids.
            Dim SubCategories As New List(Of Integer) From {654, 655, 656}
            'filter
            Dim search As New SearchQuery
            'Order by
            Dim orderByOptions As New List(Of OrderByOptions)
            orderByOptions.Add(New OrderByOptions("TS", Elsazo.Core.OrderByOptions.Order.Descending))


            Dim criteria As New List(Of FilterByOptions)
            criteria.Add(New FilterByOptions("SubCategory", FilterByOptions.FilterOperatorOptions.EqualsToList, SubCategories))

            search.Conditions.Add(New SearchCondition() With {.Criteria = criteria})
            Dim articleRecords As List(Of Article) = Nothing

            Using contentClient = New CoreClient(Of IContentService)(GetType(IContentService).FullName, Nothing, Nothing)
                articleRecords = contentClient.Instance.SearchArticles(search, orderByOptions, Nothing, 5, Nothing, 0)
            End Using

            ' A Nothing or empty result leaves NewsRecords as the empty list created above.
            If articleRecords IsNot Nothing AndAlso articleRecords.Count > 0 Then

                ' Only body, subject and GUID are taken from each article, and the GUID is
                ' appended to a fixed address to form the hyperlink.
                _NewsRecords = articleRecords.ConvertAll(Of NewsRecord)(Function(o) New NewsRecord() With {.Body = o.Body, .Title = o.Subject, .Hyperlink = "http://www.quadetro.com/news/item.aspx?id=" + o.GUID.ToString})

            End If

            ' Result is set only after the mapping succeeds. An exception anywhere above sets it
            ' False instead and puts the message in Description.
            _CallResponse.Result = True
        Catch ex As Exception
            Helpers.LogExceptions(ex.Message, "GetNews", Elsazo.ClientApps.Lib.Framework.Common.Enumerations.LogLevel.Error)
            _CallResponse.Description = ex.Message
            _CallResponse.Result = False

        End Try

    End Sub

    Protected Overrides Sub Validate()

    End Sub

#End Region

End Class
