' Fills the shipper (Shpr_) fields of a waybill by looking up an account number in the address
' book. The account number is taken from the user-supplied value if present, and otherwise from
' the row's mapped source column. Company and address fields come from the address book record.
' Contact name, email, mobile, department name and contact ID come from that account's default
' department, so both must be found before anything is written.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Public Class ShipperAccountNumberMapper
    Implements Elsazo.ClientApps.ClickToShip.Lib.IImportFieldMapper

    Public Sub Map(ImportFieldMapperInput As ImportFieldMapperInput, DataRow As DataRow, ByRef Item As Object) Implements IImportFieldMapper.Map
        Dim param As New WaybillRecord
        param = Item
        With ImportFieldMapperInput
            Dim _AccountNumber As String = String.Empty

            ' As in the receiver mapper, a typed value takes precedence over a mapped column.
            If Not String.IsNullOrEmpty(.UserSuppliedValue) Then
                _AccountNumber = .UserSuppliedValue.ToString
            ElseIf Not String.IsNullOrEmpty(.SourceFieldName) AndAlso .SourceFieldName <> "(none)" Then
                _AccountNumber = CStr(DataRow(.SourceFieldName))
            End If

            Dim _DepartmentList As New List(Of DepartmentContactRecord)
            Dim _AddressBookRecord As AddressBookRecord = Nothing
            ' The department list is handed to the service and read afterwards, so the departments
            ' used below are whatever the call left in that list.
            _AddressBookRecord = AddressBookService.GetByAccountNumberAddressBookRecord(_AccountNumber, _DepartmentList)

            If Not _AddressBookRecord Is Nothing AndAlso Not _DepartmentList Is Nothing AndAlso _DepartmentList.Count > 0 Then

                ' Only the first department flagged Dept_Default is used. When none is flagged,
                ' the waybill is left untouched even though the account was found.
                Dim _DepartmentRecord As DepartmentContactRecord = _DepartmentList.Where(Function(o) o.Dept_Default = True).FirstOrDefault

                If Not _DepartmentRecord Is Nothing Then

                    With param
                        .Shpr_Company = _AddressBookRecord.Company_Name
                        .Shpr_Addr1 = _AddressBookRecord.Address_Line_1
                        .Shpr_Addr2 = _AddressBookRecord.Address_Line_2
                        .Shpr_Addr3 = _AddressBookRecord.Address_Line_3
                        .Shpr_City = _AddressBookRecord.City
                        .Shpr_Zip = _AddressBookRecord.Post_Code
                        .Shpr_State = _AddressBookRecord.State
                        .Shpr_Country = _AddressBookRecord.Country_Code
                        .Shpr_Phone1 = _AddressBookRecord.Tel_No
                        .Shpr_Fax = _AddressBookRecord.Fax_No
                        ' The record identifiers are copied along with the text fields, with
                        ' Shpr_ID taken from the address book record and Shpr_ContactID from the
                        ' department.
                        .Shpr_ID = _AddressBookRecord.ID

                        .Shpr_Name = _DepartmentRecord.Dept_ContactName
                        .Shpr_Email = _DepartmentRecord.Dept_ContactEmail
                        .Shpr_Phone2 = _DepartmentRecord.Dept_ContactMobile
                        .Shpr_Dept = _DepartmentRecord.Dept_Name
                        .Shpr_ContactID = _DepartmentRecord.ID
                    End With

                End If

            End If

        End With
    End Sub

End Class
