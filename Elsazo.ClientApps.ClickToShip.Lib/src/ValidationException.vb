''' <summary>
''' Throw this exception whenever the data provided by the user is invalid but not managed with annotations
''' </summary>
Public Class ValidationException
    Inherits Exception

    ''' <summary>
    ''' Returns a validation exception with the passed message
    ''' </summary>
    ''' <param name="Message"></param>
    Sub New(Message As String)
        ' Only the message is set; no inner exception is kept.
        MyBase.New(Message)
    End Sub

End Class
