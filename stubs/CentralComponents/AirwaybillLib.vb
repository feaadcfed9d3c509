' Stand-in for the COM waybill-number component AirwaybillLib.HAWBTxNew: each entity's stock of waybill numbers per product, kept in the central AlbeRel database.

Namespace Global.AirwaybillLib

    <ProgId("AirwaybillLib.HAWBTxNew")>
    Public Class HAWBTxNew

        ''' <summary>
        ''' The next number of the entity's stock for the product; the service does not change it.
        ''' </summary>
        Public Function GetNumber(Entity As String, Product As Integer, Service As Integer) As Long
            Return Take(Entity, Product, 1)
        End Function

        ''' <summary>
        ''' Takes Count numbers from the stock at once; the first of them. No stock is an error.
        ''' </summary>
        Friend Shared Function Take(Entity As String, Product As Integer, Count As Integer) As Long
            If Count <= 0 Then Throw New ArgumentOutOfRangeException(NameOf(Count), "The count of waybill numbers must be positive.")
            Using Connection = Store.Connect("AlbeRel"), Transaction = Connection.BeginTransaction()
                Dim First = Store.Scalar(Connection, "SELECT NextNumber FROM WaybillStock WHERE Entity = @p0 AND Product = @p1", Entity, Product)
                If First Is Nothing Then Throw New InvalidOperationException("Entity " & Entity & " has no waybill stock for product " & Product & ".")
                Store.Execute(Connection, "UPDATE WaybillStock SET NextNumber = NextNumber + @p2 WHERE Entity = @p0 AND Product = @p1", Entity, Product, Count)
                Transaction.Commit()
                Return CLng(First)
            End Using
        End Function

    End Class

End Namespace
