''' <summary>
''' Pairs an ArticleClass with an ArticleCategory for returning both together.
''' </summary>
Public Class GetArticleClassAndCategoryResult
    Public Property ArticleClass() As ArticleClass

    Public Property Category() As ArticleCategory

End Class
