''' <summary>
''' One command text to run on an open database.
''' </summary>
Public Class CommandManager

    Private _DB As Elsazo.Core.DbRepo.IBaseDB
    Private _CommandText As String

    Public Sub New(ByVal DB As Elsazo.Core.DbRepo.IBaseDB, ByVal CommandText As String)
        _DB = DB
        _CommandText = CommandText
    End Sub

    ''' <summary>
    ''' The caller reads and closes the reader.
    ''' </summary>
    Public Function ExecuteReader() As IDataReader
        Return _DB.ExecuteReader(_CommandText)
    End Function

End Class
