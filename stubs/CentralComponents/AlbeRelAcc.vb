' Stand-in for the COM accounting component AlbeRelAcc.Main: customers' account statuses and the rating of waybills, kept in the central AlbeRel database.

Namespace Global.AlbeRelAcc

    <ProgId("AlbeRelAcc.Main")>
    Public Class Main

        Private Const PoundsPerKilogram As Double = 2.20462

        Private Shared ReadOnly ChargeFields As String() = {"Status", "ChargeCode", "Payment", "Entity", "AccountID", "PaymentType", "Destination", "DestCountry",
            "DestZipCode", "DestState", "DestCity", "Origin", "OriginCountry", "OriginCity", "OriginState", "OriginZipCode", "AWB", "OriginLocationCode",
            "DestinationLocationCode", "ShipperNumber", "Type", "Weight", "Unit", "Services", "PrepaidRangeID", "Route", "TransactionDate", "Linehauler",
            "PickupDate", "Currency", "ProductGroup", "HAWBID", "Pieces", "Amount"}

        ''' <summary>
        ''' Whether the customer holds the status (ARCC an account that is charged, THRD third-party
        ''' billing) for the product group.
        ''' </summary>
        Public Function GetCustomerStatus(CustomerID As Long, StatusCode As String, ProductGroup As String) As Boolean
            Using Connection = Store.Connect("AlbeRel")
                Return CLng(Store.Scalar(Connection, "SELECT COUNT(*) FROM CustomerStatuses WHERE Cust_ID = @p0 AND StatusCode = @p1 AND ProductGroup = @p2", CustomerID, StatusCode, ProductGroup)) > 0
            End Using
        End Function

        ''' <summary>
        ''' The charges of a waybill: the stand-in keeps none, so this is the empty set of a charge's
        ''' fields that a new waybill's charge (HAWBID -1) is filled into.
        ''' </summary>
        Public Function GetChargeRS(HAWBID As Long) As ADODB.Recordset
            Dim Charges As New ADODB.Recordset
            For Each Name In ChargeFields
                Charges.Fields.Append(Name)
            Next
            Return Charges
        End Function

        ''' <summary>
        ''' Whether the account the charge names (AccountID) may be charged: it holds ARCC for the
        ''' product group.
        ''' </summary>
        Public Function IdentifyHAWBChargeAccount(Charge As ADODB.Recordset) As Boolean
            Return GetCustomerStatus(CLng(Charge.Fields("AccountID").Value), "ARCC", CStr(Charge.Fields("ProductGroup").Value))
        End Function

        ''' <summary>
        ''' Prices the charge at the account's own rate for the product, else at the published one:
        ''' Amount and Currency are filled in; False when there is no rate.
        ''' </summary>
        Public Function CalculateHAWBCharge(Charge As ADODB.Recordset) As Boolean
            Using Connection = Store.Connect("AlbeRel")
                Dim Rate = Store.Query(Connection, "SELECT Currency, Base, PerKg FROM Rates WHERE ProductGroup = @p0 AND ProductType = @p1 AND (Cust_ID = @p2 OR Cust_ID IS NULL) ORDER BY Cust_ID IS NULL LIMIT 1",
                                       Charge.Fields("ProductGroup").Value, Charge.Fields("Type").Value, Charge.Fields("AccountID").Value)
                If Rate.EOF Then Return False
                Charge.Fields("Amount").Value = Price(Rate, CDbl(Charge.Fields("Weight").Value), CStr(Charge.Fields("Unit").Value))
                Charge.Fields("Currency").Value = Rate.Fields("Currency").Value
                Return True
            End Using
        End Function

        ''' <summary>
        ''' The published rate of the product type for the weight (Amount, Currency; no row when there
        ''' is none); DestLocationCode gets the entity serving the destination city.
        ''' </summary>
        Public Function CalculatePublishedRate(OriginCountryCode As String, DestCountryCode As String, Weight As Double, WeightUnit As String, ProductType As String,
                                               OriginCity As String, DestCity As String, OriginZipCode As String, DestZipCode As String, OriginState As String, DestState As String,
                                               ByRef DestLocationCode As String) As ADODB.Recordset
            DestLocationCode = New AddressLib.Main().GetEntityCodesByCity(DestCountryCode, DestCity)
            Dim Result As New ADODB.Recordset
            Result.Fields.Append("Amount")
            Result.Fields.Append("Currency")
            Using Connection = Store.Connect("AlbeRel")
                Dim Rate = Store.Query(Connection, "SELECT Currency, Base, PerKg FROM Rates WHERE ProductType = @p0 AND Cust_ID IS NULL LIMIT 1", ProductType)
                If Not Rate.EOF Then
                    Result.AddNew()
                    Result.Fields("Amount").Value = Price(Rate, Weight, WeightUnit)
                    Result.Fields("Currency").Value = Rate.Fields("Currency").Value
                    Result.MoveFirst()
                End If
            End Using
            Return Result
        End Function

        ''' <summary>
        ''' Base plus the rate per started kilogram (a weight in LB is turned into KG first).
        ''' </summary>
        Private Shared Function Price(Rate As ADODB.Recordset, Weight As Double, Unit As String) As Double
            Dim Kilograms = If(String.Equals(Unit, "LB", StringComparison.OrdinalIgnoreCase), Weight / PoundsPerKilogram, Weight)
            Return CDbl(Rate.Fields("Base").Value) + CDbl(Rate.Fields("PerKg").Value) * Math.Ceiling(Kilograms)
        End Function

    End Class

End Namespace
