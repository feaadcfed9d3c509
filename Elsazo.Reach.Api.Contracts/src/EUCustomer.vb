''' <summary>
''' Holds one customer's name, address, identifiers and two typed start-and-end date pairs as flat
''' Cust_-prefixed properties.
''' </summary>
Public Class EUCustomer
    Public Property Cust_Name As String
    Public Property Cust_AddressLine1 As String
    Public Property Cust_AddressLine2 As String
    Public Property Cust_AddressLine3 As String
    Public Property Cust_City As String
    Public Property Cust_PostCode As String
    Public Property Cust_CountryCode As String
    Public Property Cust_EORINoCountry As String
    Public Property Cust_EORINo As String
    ''' <summary>
    ''' None of these dates is Nullable, so an unset start or end reads as Date.MinValue.
    ''' </summary>
    Public Property Cust_RepImpStartDate As Date
    Public Property Cust_RepImpEndDate As Date
    Public Property Cust_RepImpTypeID As Integer
    Public Property Cust_Entity As String
    ''' <summary>
    ''' Only Cust_Deleted may be Nothing, which gives it a third state beyond True and False.
    ''' </summary>
    Public Property Cust_Deleted As Nullable(Of Boolean)
    Public Property Cust_RepExpTypeID As Integer
    Public Property Cust_RepExpStartDate As Date
    Public Property Cust_RepExpEndDate As Date
    Public Property Cust_TaxNo As String

End Class
