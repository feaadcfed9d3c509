' Fills the receiver (Rcpt_) fields of a waybill from the address book, finding entries by a
' reference value. The reference comes from the user-supplied value if one is given, and otherwise
' from the row's mapped source column. Among the matching address book entries, the first one
' marked as the default department supplies all the receiver fields. If nothing matches or no
' entry is the default, no field is written.
Imports System
Imports System.Data
Imports System.Linq
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Public Class ReceiverLookupReferenceMapper
    Implements Elsazo.ClientApps.ClickToShip.Lib.IImportFieldMapper

    Public Sub Map(ImportFieldMapperInput As ImportFieldMapperInput, DataRow As DataRow, ByRef Item As Object) Implements IImportFieldMapper.Map
        Dim param As WaybillRecord
        ' Item is expected to hold a WaybillRecord, and the fields below are written through this
        ' variable.
        param = Item
        With ImportFieldMapperInput
            Dim _ReceiverName As String = String.Empty

            ' A user-supplied value wins over the source column, even when a column is mapped.
            If Not String.IsNullOrEmpty(.UserSuppliedValue) Then
                _ReceiverName = .UserSuppliedValue.ToString
            ElseIf Not String.IsNullOrEmpty(.SourceFieldName) AndAlso .SourceFieldName <> "(none)" Then
                _ReceiverName = CStr(DataRow(.SourceFieldName))
            End If

            Dim outObj = AddressBookService.GetByReferenceAddressBookRecord(_ReceiverName)

            If Not outObj Is Nothing AndAlso outObj.Count > 0 Then

                Dim addressBookRecord As AddressBookFlatRecord = outObj.FirstOrDefault(Function(o) o.DefaultDept = True)
                If Not addressBookRecord Is Nothing Then
                    With param
                        .Rcpt_Name = addressBookRecord.CompanyName
                        .Rcpt_Co_Dept = addressBookRecord.ContactName
                        .Rcpt_Addr1 = addressBookRecord.Address
                        .Rcpt_City = addressBookRecord.City
                        .Rcpt_State = addressBookRecord.State
                        .Rcpt_Country = addressBookRecord.Country
                        .Rcpt_Zip = addressBookRecord.PostCode
                        .Rcpt_Phone1 = addressBookRecord.ContactPhone
                        .Rcpt_Phone2 = addressBookRecord.ContactMobile
                        .Rcpt_Fax = addressBookRecord.Fax
                        .Rcpt_Email = addressBookRecord.ContactEmail
                    End With
                End If
            End If

        End With
    End Sub
End Class
