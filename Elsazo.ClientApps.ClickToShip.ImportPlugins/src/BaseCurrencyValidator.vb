' Checks an imported currency field against the currency lookup list and returns a result under
' the field's display name, holding one error code per problem found. When a source column is
' mapped, each distinct value in that DataTable column is checked; otherwise only the
' user-supplied value is checked. The caller supplies both error code strings, so derived
' validators reuse this logic with field-specific codes.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class BaseCurrencyValidator

    Public Function Execute(ImportFieldValidationInput As ImportFieldValidationInput,
                            DataTable As DataTable,
                            NoCurrencyValueFoundErrorCode As String,
                            CurrencyDoesNotExistErrorCode As String) As ImportFieldValidationResult

        Dim result As ImportFieldValidationResult = New ImportFieldValidationResult() With {
            .FieldName = ImportFieldValidationInput.DisplayName
        }

        ' An empty name or the literal "(none)" means no column is mapped, which switches checking
        ' to the user-supplied value.
        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then
            ' Distinct collapses repeats, so three rows holding the same unknown code yield one
            ' error, and all null cells share a single DBNull entry.
            Dim distinctCustomsCurrency As List(Of Object) = (From _DataRow As DataRow In DataTable.Rows
                                                              Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct().ToList()

            For Each customsCurrency In distinctCustomsCurrency
                If customsCurrency Is DBNull.Value Then
                    result.ErrorCodes.Add(New ErrorCode(NoCurrencyValueFoundErrorCode))
                ElseIf String.IsNullOrEmpty(CStr(customsCurrency)) OrElse String.IsNullOrWhiteSpace(CStr(customsCurrency)) Then
                    result.ErrorCodes.Add(New ErrorCode(NoCurrencyValueFoundErrorCode))
                ElseIf LookupListsService.GetCurrencyRecord(customsCurrency.ToString()) Is Nothing Then
                    result.ErrorCodes.Add(New ErrorCode(CurrencyDoesNotExistErrorCode, CStr(customsCurrency)))
                End If
            Next
        Else
            ' An empty user value adds no error here; the no-value code is only raised for column
            ' data.
            If Not String.IsNullOrEmpty(ImportFieldValidationInput.UserSuppliedValue) Then
                If LookupListsService.GetCurrencyRecord(ImportFieldValidationInput.UserSuppliedValue.ToString()) Is Nothing Then
                    result.ErrorCodes.Add(New ErrorCode(CurrencyDoesNotExistErrorCode, ImportFieldValidationInput.UserSuppliedValue.ToString()))
                End If
            End If
        End If

        Return result

    End Function

End Class
