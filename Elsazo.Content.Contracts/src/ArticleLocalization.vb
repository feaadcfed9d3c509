''' <summary>
''' One culture-specific copy of an article's subject, body and meta tags, keyed to the article by
''' ArticleGUID.
''' </summary>
Public Class ArticleLocalization

#Region "Properties"

    Public Property ID As Integer

    Public Property ArticleGUID As System.Guid

    Public Property Subject As String

    Public Property Body As String

    Public Property Culture As String

    Public Property KeywordsTag As String

    Public Property DescriptionTag As String

    ''' <summary>
    ''' DateTime is the same type as Date in Visual Basic.
    ''' </summary>
    Public Property TS As System.DateTime

#End Region

End Class
