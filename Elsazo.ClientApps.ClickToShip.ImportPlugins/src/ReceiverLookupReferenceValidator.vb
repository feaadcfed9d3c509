' Confirms that each receiver reference matches at least one address book entry, whether it comes
' from a mapped import column or from the single value the user supplied instead. Distinct column
' values are looked up once each through AddressBookService. Blank cells produce one no-value
' error, and an unmatched reference produces an error carrying the reference text. A single result
' object collects every error and is returned even when empty.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

''' <summary>
''' Validates wether receiver reference exists in the system
''' </summary>
''' <remarks></remarks>
Public Class ReceiverLookupReferenceValidator
    Implements IImportFieldValidator

#Region "Methods "

    ''' <summary>
    ''' Validates receiver reference
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        Dim ImportFieldValidationResult As New ImportFieldValidationResult With {.FieldName = ImportFieldValidationInput.DisplayName}

        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then

            ' A reference repeated across rows is checked and reported only once; for example, ten
            ' rows sharing REF1 make one lookup.
            Dim UniqueValue As List(Of Object) = (From _DataRow As DataRow In DataTable.Rows Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct.ToList

            'Extract the unique code records
            For Each Value As Object In UniqueValue
                If Value Is DBNull.Value Then
                    ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("NoLookupReferenceValueFound", Nothing))
                Else
                    Dim CodeRecords As List(Of AddressBookFlatRecord) = AddressBookService.GetByReferenceAddressBookRecord(CStr(Value))
                    ' Both a Nothing result and an empty list count as not found. OrElse stops
                    ' before Count is read on Nothing.
                    If CodeRecords Is Nothing OrElse CodeRecords.Count = 0 Then
                        ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("LookupReferenceDoesNotExist", {CStr(Value)}))
                    End If
                End If
            Next

        ElseIf Not String.IsNullOrEmpty(ImportFieldValidationInput.UserSuppliedValue) Then

            ' This is used only when no source column is mapped. With no user value either, the
            ' field passes without any lookup.
            Dim CodeRecords As List(Of AddressBookFlatRecord) = AddressBookService.GetByReferenceAddressBookRecord(ImportFieldValidationInput.UserSuppliedValue.ToString)
            If CodeRecords Is Nothing OrElse CodeRecords.Count = 0 Then
                ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("LookupReferenceDoesNotExist", {ImportFieldValidationInput.UserSuppliedValue.ToString}))
            End If
        End If

        Return ImportFieldValidationResult

    End Function

#End Region


End Class
