' Checks an imported email field, flagging blank values and values that
' ValidationSession.IsValidEmailFormat rejects, and returns the error codes under the field's
' display name. A mapped source column is checked one distinct value at a time; with no column
' mapped, only the user-supplied value is checked, and the caller supplies both error code
' strings.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class BaseEmailAddressValidator

    Public Function Execute(ImportFieldValidationInput As ImportFieldValidationInput,
                            DataTable As DataTable,
                            NoEmailAddressValueErrorCode As String,
                            InvalidEmailAddressErrorCode As String) As ImportFieldValidationResult

        Dim result As ImportFieldValidationResult = New ImportFieldValidationResult() With {
            .FieldName = ImportFieldValidationInput.DisplayName
        }

        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then
            ' Each distinct cell value is tested once, so an address repeated across many rows is
            ' reported only once.
            Dim distinctEmails As List(Of Object) = (From _DataRow As DataRow In DataTable.Rows
                                                     Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct().ToList()

            For Each email In distinctEmails
                If email Is DBNull.Value Then
                    result.ErrorCodes.Add(New ErrorCode(NoEmailAddressValueErrorCode))
                ElseIf String.IsNullOrEmpty(CStr(email)) OrElse String.IsNullOrWhiteSpace(CStr(email)) Then
                    result.ErrorCodes.Add(New ErrorCode(NoEmailAddressValueErrorCode))
                ElseIf New ValidationSession().IsValidEmailFormat(CStr(email)) = False Then
                    result.ErrorCodes.Add(New ErrorCode(InvalidEmailAddressErrorCode, CStr(email)))
                End If
            Next
        Else
            ' AndAlso skips the format check when the value is empty, so an empty user value
            ' produces no error rather than the missing-value code.
            If Not String.IsNullOrEmpty(CStr(ImportFieldValidationInput.UserSuppliedValue)) AndAlso
                Not (New ValidationSession().IsValidEmailFormat(CStr(ImportFieldValidationInput.UserSuppliedValue))) Then
                result.ErrorCodes.Add(New ErrorCode(InvalidEmailAddressErrorCode, CStr(ImportFieldValidationInput.UserSuppliedValue)))
            End If
        End If

        Return result

    End Function

End Class
