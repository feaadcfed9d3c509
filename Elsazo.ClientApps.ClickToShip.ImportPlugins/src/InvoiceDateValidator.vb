' Checks that an imported invoice date field parses as a date and returns error codes under the
' field's display name. With a mapped source column each distinct cell value is parsed once, blank
' or null values giving NoInvoiceDateValue and unparseable ones InvalidInvoiceDateFormat with the
' value; without a column only the user-supplied value is parsed. The error codes are fixed here
' rather than passed in.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Class InvoiceDateValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        Dim result As ImportFieldValidationResult = New ImportFieldValidationResult() With {
            .FieldName = ImportFieldValidationInput.DisplayName
        }

        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then
            Dim distinctInvoiceDates As List(Of Object) = (From _DataRow As DataRow In DataTable.Rows
                                                           Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct().ToList()

            For Each InvoiceDate In distinctInvoiceDates
                If InvoiceDate Is DBNull.Value Then
                    result.ErrorCodes.Add(New ErrorCode("NoInvoiceDateValue"))
                ElseIf String.IsNullOrEmpty(CStr(InvoiceDate)) OrElse String.IsNullOrWhiteSpace(CStr(InvoiceDate)) Then
                    result.ErrorCodes.Add(New ErrorCode("NoInvoiceDateValue"))
                Else
                    ' The starting value is overwritten by TryParse and never read; only the
                    ' success flag matters. Parsing follows the current culture, so the same text
                    ' can pass on one machine and fail on another.
                    Dim _date As DateTime = DateTime.Now()
                    If Not DateTime.TryParse(CStr(InvoiceDate), _date) Then
                        result.ErrorCodes.Add(New ErrorCode("InvalidInvoiceDateFormat", CStr(InvoiceDate)))
                    End If
                End If
            Next
        Else
            ' An empty user value is accepted without any error.
            If Not String.IsNullOrEmpty(CStr(ImportFieldValidationInput.UserSuppliedValue)) Then
                Dim _date As DateTime = DateTime.Now()
                If Not DateTime.TryParse(CStr(ImportFieldValidationInput.UserSuppliedValue), _date) Then
                    result.ErrorCodes.Add(New ErrorCode("InvalidInvoiceDateFormat", CStr(ImportFieldValidationInput.UserSuppliedValue)))
                End If
            End If
        End If

        Return result

    End Function

End Class
