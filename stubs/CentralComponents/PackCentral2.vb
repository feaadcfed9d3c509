' Stand-in for the COM component PackCentral2 (Main, Tx): the client installations registered in the PACK database and what they send.

Namespace Global.PackCentral2

    ''' <summary>
    ''' The tracking of waybills for a registered installation.
    ''' </summary>
    <ProgId("PackCentral2.Main")>
    Public Class Main

        ''' <summary>
        ''' The tracking of the waybill (AlbeRel.Main's search of that type, 0 by waybill number); an
        ''' unknown registration is refused.
        ''' </summary>
        Public Function TrackWaybill(CustomerGUID As String, Entity As String, AWB As String, SearchType As Integer, Detailed As Boolean) As String
            Tx.RequireRegistration(CustomerGUID)
            Return New AlbeRel.Main().GetTrackingSearchResultsXML(SearchType, AWB)
        End Function

    End Class

    ''' <summary>
    ''' Registrations and what registered installations send: waybills, manifests, pickup requests.
    ''' Each call but RegisterCustomer needs a registration that is enabled.
    ''' </summary>
    <ProgId("PackCentral2.Tx")>
    Public Class Tx

        ''' <summary>
        ''' The source ID of the offline client application on the central systems.
        ''' </summary>
        Private Const OfflineClientSource As Integer = 21

        ''' <summary>
        ''' Registers an installation for the account when its PIN is right: the new registration's
        ''' GUID, the account's entity and TXResult True; else an empty GUID, TXResult False and the
        ''' reason in ValidationResult.
        ''' </summary>
        Public Function RegisterCustomer(AccountNumber As String, PINNumber As String, CountryCode As String, ByRef Entity As String, ByRef ValidationResult As String, ByRef TXResult As Boolean) As String
            Dim Customer As ADODB.Recordset
            Using Connection = Store.Connect("AlbeRel")
                Customer = Store.Query(Connection, "SELECT Cust_ID, Cust_Entity FROM Customers WHERE Cust_CustomerNo = @p0 AND Cust_CountryCode = @p1 AND Cust_PIN = @p2", AccountNumber, CountryCode, PINNumber)
            End Using
            If Customer.EOF Then
                ValidationResult = "Invalid account number or PIN."
                TXResult = False
                Return String.Empty
            End If
            Dim Registration = Guid.NewGuid().ToString()
            Using Connection = Store.Connect("PACK"), Transaction = Connection.BeginTransaction()
                Store.Execute(Connection, "INSERT INTO Pack_Registrations (Regs_PackRegGUID, Regs_CreatedDate, Regs_Enabled, Regs_CRMCustID, Regs_SourceID) VALUES (@p0, @p1, 1, @p2, @p3)",
                              Registration, Date.Now.ToString("s"), Customer.Fields("Cust_ID").Value, OfflineClientSource)
                Store.Execute(Connection, "INSERT INTO Pack_RegistrationsAccounts (PackRegGUID, CRMCustomerID) VALUES (@p0, @p1)", Registration, Customer.Fields("Cust_ID").Value)
                Transaction.Commit()
            End Using
            Entity = CStr(Customer.Fields("Cust_Entity").Value)
            ValidationResult = String.Empty
            TXResult = True
            Return Registration
        End Function

        ''' <summary>
        ''' Takes WaybillCount numbers of the entity's stock for the product; the first of them.
        ''' </summary>
        Public Function GetWaybillRange(CustomerGUID As String, Entity As String, Product As Short, ServiceType As Short, WaybillCount As Short, Detailed As Boolean) As String
            RequireRegistration(CustomerGUID)
            Return AirwaybillLib.HAWBTxNew.Take(Entity, Product, WaybillCount).ToString()
        End Function

        ''' <summary>
        ''' Records a waybill the installation issued; the waybill number.
        ''' </summary>
        Public Function RegisterWaybill(CustomerGUID As String, Entity As String, Product As Integer, ServiceType As Integer, Waybill As String, ByRef ValidationResult As String, ByRef TXResult As Boolean) As String
            RequireRegistration(CustomerGUID)
            Using Connection = Store.Connect("PACK")
                Store.Execute(Connection, "INSERT INTO Pack_Waybills (Waybill_No, PackRegGUID, Entity, Product, Service, TS) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                              Waybill, CustomerGUID, Entity, Product, ServiceType, Date.Now.ToString("s"))
            End Using
            TXResult = True
            Return Waybill
        End Function

        ''' <summary>
        ''' Records a manifest and its waybills as the installation sends them (XML).
        ''' </summary>
        Public Sub ManifestWaybills(CustomerGUID As String, Manifest As String, Waybills As String, ByRef TXResult As Boolean)
            RequireRegistration(CustomerGUID)
            Using Connection = Store.Connect("PACK")
                Store.Execute(Connection, "INSERT INTO Pack_Manifests (PackRegGUID, Manifest, Waybills, TS) VALUES (@p0, @p1, @p2, @p3)", CustomerGUID, Manifest, Waybills, Date.Now.ToString("s"))
            End Using
            TXResult = True
        End Sub

        ''' <summary>
        ''' Records a pickup request and its waybills (XML); the number of the request.
        ''' </summary>
        Public Function LogPickupRequest(CustomerGUID As String, PickupRequest As String, Waybills As String, ByRef TxResult As Boolean) As String
            RequireRegistration(CustomerGUID)
            Using Connection = Store.Connect("PACK")
                Store.Execute(Connection, "INSERT INTO Pack_Pickups (PackRegGUID, PickupRequest, Waybills, TS) VALUES (@p0, @p1, @p2, @p3)", CustomerGUID, PickupRequest, Waybills, Date.Now.ToString("s"))
                TxResult = True
                Return CStr(Store.Scalar(Connection, "SELECT last_insert_rowid()"))
            End Using
        End Function

        Friend Shared Sub RequireRegistration(CustomerGUID As String)
            Using Connection = Store.Connect("PACK")
                If CLng(Store.Scalar(Connection, "SELECT COUNT(*) FROM Pack_Registrations WHERE Regs_PackRegGUID = @p0 AND Regs_Enabled = 1", CustomerGUID)) = 0 Then
                    Throw New InvalidOperationException("Invalid registration identifier.")
                End If
            End Using
        End Sub

    End Class

End Namespace
