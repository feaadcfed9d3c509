' Tests an imported field against a caller-supplied regular expression, ignoring case, and returns
' error codes under the field's display name. A mapped source column has each distinct value
' tested; without one, only the user-supplied value is tested. Derived validators provide the
' pattern and both error codes.
Imports System.Text.RegularExpressions
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class BasePatternValidator

    Public Function Execute(ImportFieldValidationInput As ImportFieldValidationInput,
                            DataTable As DataTable,
                            Pattern As String,
                            EmptyValueErrorCode As String,
                            InvalidPatternErrorCode As String) As ImportFieldValidationResult

        Dim result As ImportFieldValidationResult = New ImportFieldValidationResult() With {
            .FieldName = ImportFieldValidationInput.DisplayName
        }

        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then
            ' Collecting distinct values first means a failing value adds at most one error,
            ' however many rows hold it.
            Dim distinctValues As List(Of Object) = (From _DataRow As DataRow In DataTable.Rows
                                                     Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct().ToList

            For Each _Value In distinctValues
                If _Value Is DBNull.Value Then
                    result.ErrorCodes.Add(New ErrorCode(EmptyValueErrorCode))
                ElseIf String.IsNullOrEmpty(CStr(_Value)) OrElse String.IsNullOrWhiteSpace(CStr(_Value)) Then
                    result.ErrorCodes.Add(New ErrorCode(EmptyValueErrorCode))
                ElseIf Not Regex.IsMatch(CStr(_Value), Pattern, RegexOptions.IgnoreCase) Then
                    result.ErrorCodes.Add(New ErrorCode(InvalidPatternErrorCode))
                End If
            Next
        Else
            ' An empty user value skips the match and adds nothing.
            If Not String.IsNullOrEmpty(CStr(ImportFieldValidationInput.UserSuppliedValue)) Then
                If (Not Regex.IsMatch(CStr(ImportFieldValidationInput.UserSuppliedValue), Pattern, RegexOptions.IgnoreCase)) Then
                    result.ErrorCodes.Add(New ErrorCode(InvalidPatternErrorCode))
                End If
            End If
        End If

        Return result

    End Function

End Class
