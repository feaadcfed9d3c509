''' <summary>
''' Groups related values as plain auto-properties, with no validation or behaviour of its own.
''' </summary>
Public Class HAWBsCollectionsHistoryRecord
    Public Property ID As Integer
    Public Property AWBsCollectionsID As Integer
    Public Property Comments As String
    Public Property SystemComments As String
    Public Property UserID As String
    ''' <summary>
    ''' Not nullable, so an unset value reads as Date.MinValue rather than Nothing.
    ''' </summary>
    Public Property TS As Date
    Public Property PINumber As String
    Public Property CollectionReference As String
    ''' <summary>
    ''' Nullable, so an absent value stays Nothing; SourceID works the same way.
    ''' </summary>
    Public Property ActionDate As Nullable(Of Date)
    Public Property Entity As String
    Public Property SourceID As Nullable(Of Byte)
    Public Property SourcePINumber As String
End Class
