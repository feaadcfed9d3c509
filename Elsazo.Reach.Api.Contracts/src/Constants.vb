''' <summary>
''' Names shared by the Reach contracts; NOUNS holds the XML namespaces their data contracts go out under.
''' </summary>
Public Class Constants

    Public Class NOUNS
        Public Const NS_ELSAZO_REACH_8_v1_0 As String = "http://schemas.example/elsazo/reach/8/v1.0"
    End Class

End Class
