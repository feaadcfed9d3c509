' Stand-in for the COM CRM component CentralCRM.CustomerInfo: the courier's customers, kept in the central AlbeRel database.

Namespace Global.CentralCRM

    <ProgId("CentralCRM.CustomerInfo")>
    Public Class CustomerInfo

        Private Const Columns As String = "SELECT Cust_ID, Cust_CustomerNo, Cust_Name, Cust_Entity, Cust_CountryCode FROM Customers "

        ''' <summary>
        ''' The customer of a CRM ID when one is given, else the account of that number at the entity.
        ''' </summary>
        Public Function GetCustomerInfo(Optional CustomerNo As String = "", Optional Entity As String = "", Optional CustomerID As Long = 0) As ADODB.Recordset
            Using Connection = Store.Connect("AlbeRel")
                If CustomerID <> 0 Then Return Store.Query(Connection, Columns & "WHERE Cust_ID = @p0", CustomerID)
                Return Store.Query(Connection, Columns & "WHERE Cust_CustomerNo = @p0 AND Cust_Entity = @p1", CustomerNo, Entity)
            End Using
        End Function

        ''' <summary>
        ''' The accounts of that number in a country, whatever their entity.
        ''' </summary>
        Public Function GetCustomerInfo5(CustomerNo As String, CountryCode As String) As ADODB.Recordset
            Using Connection = Store.Connect("AlbeRel")
                Return Store.Query(Connection, Columns & "WHERE Cust_CustomerNo = @p0 AND Cust_CountryCode = @p1", CustomerNo, CountryCode)
            End Using
        End Function

        ''' <summary>
        ''' Whether the PIN is the one of the account at the entity.
        ''' </summary>
        Public Function ValidatePIN2(CustomerNo As String, Entity As String, PIN As String) As Boolean
            Using Connection = Store.Connect("AlbeRel")
                Return CLng(Store.Scalar(Connection, "SELECT COUNT(*) FROM Customers WHERE Cust_CustomerNo = @p0 AND Cust_Entity = @p1 AND Cust_PIN = @p2", CustomerNo, Entity, PIN)) > 0
            End Using
        End Function

    End Class

End Namespace
