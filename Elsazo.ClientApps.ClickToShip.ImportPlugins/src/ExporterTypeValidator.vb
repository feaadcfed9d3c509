Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

''' <summary>
''' Only DBNull cells give NoExporterTypeValueFound. Any other unlisted value gives
''' ExporterTypeDoesNotExist with that value.
''' </summary>
Public Class ExporterTypeValidator
    Implements IImportFieldValidator

    ''' <summary>
    ''' Checks exporter type values against the lookup list: every distinct value of the mapped
    ''' source column, or, when no column is mapped, the single user-supplied value. All errors
    ''' collect on one result instead of stopping at the first.
    ''' </summary>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        Dim result As ImportFieldValidationResult = New ImportFieldValidationResult() With {
            .FieldName = ImportFieldValidationInput.DisplayName
        }

        ' Fetched once before either branch, so the list is read once per call, not once per
        ' value.
        Dim exporterTypeValues As List(Of String) = LookupListsService.GetExporterTypeValues

        ' A column counts as mapped only when its name is non-empty and not the literal "(none)";
        ' otherwise the user-supplied value is checked.
        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then
            ' Distinct compares the boxed cell values case-sensitively, so "Air" in five rows
            ' gives one error, while "air" and "AIR" are kept apart.
            Dim distinctExporterTypes As List(Of Object) = (From _DataRow As DataRow In DataTable.Rows
                                                            Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct().ToList()

            For Each ExporterType In distinctExporterTypes
                ' Tested first so the CStr calls below never receive DBNull.
                If ExporterType Is DBNull.Value Then
                    result.ErrorCodes.Add(New ErrorCode("NoExporterTypeValueFound"))
                ElseIf exporterTypeValues.FirstOrDefault(Function(x) String.Equals(x, CStr(ExporterType), StringComparison.InvariantCultureIgnoreCase)) Is Nothing Then
                    ' The lookup ignores case and culture, so "air" passes when the list holds
                    ' "Air". The error keeps the cell's own text.
                    result.ErrorCodes.Add(New ErrorCode("ExporterTypeDoesNotExist", CStr(ExporterType)))
                End If
            Next
        Else
            ' An empty user value adds no error.
            If Not String.IsNullOrEmpty(ImportFieldValidationInput.UserSuppliedValue) Then
                If exporterTypeValues.FirstOrDefault(Function(ExporterType) String.Equals(ExporterType, CStr(ImportFieldValidationInput.UserSuppliedValue), StringComparison.InvariantCultureIgnoreCase)) Is Nothing Then
                    result.ErrorCodes.Add(New ErrorCode("ExporterTypeDoesNotExist", ImportFieldValidationInput.UserSuppliedValue.ToString()))
                End If
            End If
        End If

        ' An empty ErrorCodes list means the field passed.
        Return result

    End Function

End Class
