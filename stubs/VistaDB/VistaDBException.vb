' Stand-in for VistaDB's VistaDBException: an engine error carrying VistaDB error codes.
Namespace VistaDB.Diagnostic

    Public Class VistaDBException
        Inherits Exception

        Private ReadOnly _ErrorIds As New List(Of Integer)

        Public Sub New(ErrorId As Integer, Message As String, Optional InnerException As Exception = Nothing)
            MyBase.New(Message, InnerException)
            _ErrorIds.Add(ErrorId)
            ' An engine error wrapped inside this one keeps its codes too.
            Dim Inner = TryCast(InnerException, VistaDBException)
            If Inner IsNot Nothing Then _ErrorIds.AddRange(Inner._ErrorIds)
        End Sub

        ''' <summary>
        ''' True when this error, or one it wraps, has the given code.
        ''' </summary>
        Public Function Contains(ErrorId As Integer) As Boolean
            Return _ErrorIds.Contains(ErrorId)
        End Function

    End Class

End Namespace
