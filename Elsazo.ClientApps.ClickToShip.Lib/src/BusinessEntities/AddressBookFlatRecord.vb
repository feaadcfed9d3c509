Namespace BusinessEntities

    ''' <summary>
    ''' One address book company and one of its contacts in a single row, read from the
    ''' vAddressBook view of the address book database. ID is the company's ID and ContactID the
    ''' contact's.
    ''' </summary>
    <Elsazo.ClientApps.Lib.Framework.TableInfo("vAddressBook", "ContactID", True)>
    Public Class AddressBookFlatRecord

        Public Property ID As Integer
        Public Property AccountNumber As String
        Public Property CompanyName As String
        Public Property Reference As String
        Public Property Address As String
        Public Property PostCode As String
        Public Property City As String
        Public Property State As String
        Public Property Country As String
        Public Property Country_Name As String
        Public Property Telephone As String
        Public Property Fax As String
        Public Property Email As String
        Public Property Default_Shpr As Boolean
        Public Property Is_Shipper As Boolean
        Public Property Is_Consignee As Boolean
        Public Property Categories As String
        Public Property ContactID As Integer
        Public Property DepartmentName As String
        Public Property ContactName As String
        Public Property ContactTitle As String
        Public Property ContactPhone As String
        Public Property ContactPhoneExt As String
        Public Property ContactMobile As String
        Public Property ContactEmail As String
        Public Property DefaultDept As Boolean

    End Class

End Namespace
