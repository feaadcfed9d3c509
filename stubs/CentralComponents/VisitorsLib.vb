' Stand-in for the COM web-visitor component VisitorsLib.Main: the custom properties kept for a visitor's web token in the central AlbeRel database.

Namespace Global.VisitorsLib

    <ProgId("VisitorsLib.Main")>
    Public Class Main

        ''' <summary>
        ''' The token's values of one property as &lt;CustomProperties&gt;&lt;Name&gt;Value&lt;/Name&gt;...&lt;/CustomProperties&gt;.
        ''' </summary>
        Public Function GetCustomProps(TokenGUID As String, PropertyName As String) As String
            Dim Result As New XElement("CustomProperties")
            Using Connection = Store.Connect("AlbeRel")
                Dim Values = Store.Query(Connection, "SELECT Value FROM VisitorProperties WHERE TokenGUID = @p0 COLLATE NOCASE AND Name = @p1 ORDER BY rowid", TokenGUID.Trim("{"c, "}"c), PropertyName)
                Do While Not Values.EOF
                    Result.Add(New XElement(PropertyName, Values.Fields("Value").Value))
                    Values.MoveNext()
                Loop
            End Using
            Return Result.ToString(SaveOptions.DisableFormatting)
        End Function

    End Class

End Namespace
