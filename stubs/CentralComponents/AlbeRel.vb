' Stand-in for the COM operations component AlbeRel.Main: product types and services, and the tracking of waybills, kept in the central AlbeRel database.

Namespace Global.AlbeRel

    <ProgId("AlbeRel.Main")>
    Public Class Main

        Private Const WaybillSearch As Integer = 0

        ''' <summary>
        ''' The product types of a group; with CustomerView only those customers may choose.
        ''' </summary>
        Public Function GetProductTypes(ProductGroup As String, OriginEntity As String, DestinationEntity As String, CustomerView As Boolean) As ADODB.Recordset
            Using Connection = Store.Connect("AlbeRel")
                Return Store.Query(Connection, "SELECT ProductType, Description, CustomerDescription, Dutiable FROM ProductTypes WHERE ProductGroup = @p0 AND (@p1 = 0 OR CustomerView = 1) ORDER BY ProductType", ProductGroup, CustomerView)
            End Using
        End Function

        ''' <summary>
        ''' The services of a group; with CustomerView only those customers may choose.
        ''' </summary>
        Public Function GetProductServices(ProductGroup As String, OriginEntity As String, DestinationEntity As String, CustomerView As Boolean) As ADODB.Recordset
            Using Connection = Store.Connect("AlbeRel")
                Return Store.Query(Connection, "SELECT Service, CustomerDescription, CannotbeCombinedWSrv, CannotbeCombinedWProd FROM ProductServices WHERE ProductGroup = @p0 AND (@p1 = 0 OR CustomerView = 1) ORDER BY Service", ProductGroup, CustomerView)
            End Using
        End Function

        ''' <summary>
        ''' The waybills found and their updates, as &lt;TrackingResults&gt;&lt;HAWBDetails&gt;...&lt;HAWBUpdate&gt;...
        ''' Search type 0 takes Criteria as waybill numbers (separated by commas or spaces); any other
        ''' type takes it as the shipper's account, picked up from FromDate to ToDate in the country
        ''' given, when dates are given, else as the waybill's reference.
        ''' </summary>
        Public Function GetTrackingSearchResultsXML(SearchType As Integer, Criteria As String, Optional FromDate As Date = Nothing, Optional ToDate As Date = Nothing, Optional CountryCode As String = "") As String
            Const Waybills As String = "SELECT HAWBNumber, Pieces, PickupDate, Reference1 FROM HAWBs "
            Dim Result As New XElement("TrackingResults")
            Using Connection = Store.Connect("AlbeRel")
                Dim Found As ADODB.Recordset
                If SearchType = WaybillSearch Then
                    Dim Numbers = Criteria.Split({","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
                    Found = Store.Query(Connection, Waybills & "WHERE HAWBNumber IN (" & String.Join(", ", Numbers.Select(Function(o, Index) "@p" & Index)) & ") ORDER BY HAWBNumber", Numbers)
                ElseIf FromDate <> Nothing Then
                    Found = Store.Query(Connection, Waybills & "WHERE ShipperAccount = @p0 AND OriginCountry = @p1 AND PickupDate >= @p2 AND PickupDate < @p3 ORDER BY HAWBNumber",
                                        Criteria, CountryCode, FromDate.Date.ToString("s"), ToDate.Date.AddDays(1).ToString("s"))
                Else
                    Found = Store.Query(Connection, Waybills & "WHERE Reference1 = @p0 ORDER BY HAWBNumber", Criteria)
                End If
                Do While Not Found.EOF
                    Dim Number = Found.Fields("HAWBNumber").Value
                    Dim Details As New XElement("HAWBDetails",
                        New XElement("HAWBNumber", Number), New XElement("Pieces", Found.Fields("Pieces").Value),
                        New XElement("PickupDate", Found.Fields("PickupDate").Value), New XElement("Reference1", Found.Fields("Reference1").Value))
                    Dim Updates = Store.Query(Connection, "SELECT TrackingCodeDescription, Comments1, ActionDate, UpdateLocationFormatted FROM HAWBUpdates WHERE HAWBNumber = @p0 ORDER BY ActionDate", Number)
                    Do While Not Updates.EOF
                        Details.Add(New XElement("HAWBUpdate", Updates.Fields.Select(Function(o) New XElement(o.Name, o.Value))))
                        Updates.MoveNext()
                    Loop
                    Result.Add(Details)
                    Found.MoveNext()
                Loop
            End Using
            Return Result.ToString(SaveOptions.DisableFormatting)
        End Function

    End Class

End Namespace
