''' <summary>
''' Validates the format of the receiver's short code: after trimming and upper-casing, as
''' ShortCodeApiService sends it, one to eight letters or digits (Waybills.ShortCode is 8 long, e.g.
''' "WZVZRJ"). The field is optional, so blanks pass; whether a code is known for the receiver's
''' country is asked of the short-code service for each waybill when it is built.
''' </summary>
Public Class ShortCodeValidator
    Implements Elsazo.ClientApps.ClickToShip.Lib.IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ImportFieldValidationInput, DataTable As DataTable) As Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ImportFieldValidationResult Implements Elsazo.ClientApps.ClickToShip.Lib.IImportFieldValidator.Validate

        Dim result As New Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ImportFieldValidationResult() With {
            .FieldName = ImportFieldValidationInput.DisplayName
        }

        Dim values As New List(Of Object)
        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then
            values = (From _DataRow As DataRow In DataTable.Rows
                      Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct().ToList()
        ElseIf ImportFieldValidationInput.UserSuppliedValue IsNot Nothing Then
            values.Add(ImportFieldValidationInput.UserSuppliedValue)
        End If

        For Each ShortCode In values
            If ShortCode IsNot DBNull.Value AndAlso Not String.IsNullOrWhiteSpace(CStr(ShortCode)) AndAlso
               Not System.Text.RegularExpressions.Regex.IsMatch(CStr(ShortCode).Trim().ToUpper(), "^[A-Z0-9]{1,8}$") Then
                result.ErrorCodes.Add(New Elsazo.ClientApps.ClickToShip.Lib.ErrorCode("ShortCodeInvalid", CStr(ShortCode)))
            End If
        Next

        Return result

    End Function

End Class
