' Stand-in for ADO's Stream (ADODB.Stream) as a text stream: written to, rewound, read back.

''' <summary>
''' Text written at the position, read from the position to the end.
''' </summary>
Public Class Stream

    Private ReadOnly _Text As New Text.StringBuilder
    Private _IsOpen As Boolean

    Public Property Position As Integer

    Public Sub Open()
        _Text.Clear()
        Position = 0
        _IsOpen = True
    End Sub

    Public Sub WriteText(Data As String)
        RequireOpen()
        _Text.Remove(Position, Math.Min(Data.Length, _Text.Length - Position))
        _Text.Insert(Position, Data)
        Position += Data.Length
    End Sub

    Public Function ReadText() As String
        RequireOpen()
        Dim Result = _Text.ToString(Position, _Text.Length - Position)
        Position = _Text.Length
        Return Result
    End Function

    Private Sub RequireOpen()
        If Not _IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
    End Sub

End Class
