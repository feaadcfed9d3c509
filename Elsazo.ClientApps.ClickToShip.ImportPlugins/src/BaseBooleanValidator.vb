' Checks an import field that must hold a yes/no style value against the list returned by
' LookupListsService.GetBooleanValues. When the field is mapped to a source column, each distinct
' value in that column is checked. Otherwise the single value the user typed is checked. Problems
' are collected as the two error codes the caller passes in, on a result named after the field's
' display name, and an empty error list means the field passed.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services


Public Class BaseBooleanValidator
    Public Function Execute(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable, NoBooleanValueFoundErrorCode As String, InvalidBooleanValueErrorCode As String) As ImportFieldValidationResult
        Dim _ImportFieldValidationResult As New ImportFieldValidationResult With {.FieldName = ImportFieldValidationInput.DisplayName}

        With ImportFieldValidationInput

            ' A source name of "(none)" counts as unmapped, so the user-supplied branch is used
            ' instead.
            If Not String.IsNullOrEmpty(.SourceFieldName) AndAlso .SourceFieldName <> "(none)" Then
                ' Distinct uses each cell's own equality, so "Yes" and "yes" are checked and
                ' reported separately, while repeated identical cells yield at most one error.
                Dim _DistinctBooleanValues As List(Of Object) = DataTable.Rows _
                    .Cast(Of DataRow) _
                    .Select(Function(_DataRow) _DataRow(.SourceFieldName)) _
                    .Distinct _
                    .ToList

                For Each _BooleanValueFound As Object In _DistinctBooleanValues

                    If _BooleanValueFound Is DBNull.Value Then
                        _ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode(NoBooleanValueFoundErrorCode, Nothing))
                        Continue For
                    End If

                    If String.IsNullOrEmpty(_BooleanValueFound) OrElse String.IsNullOrWhiteSpace(_BooleanValueFound) Then
                        _ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode(NoBooleanValueFoundErrorCode, Nothing))
                        Continue For
                    End If

                    ' Matching ignores case under the invariant culture, and the offending value
                    ' is kept as the error's detail.
                    If LookupListsService.GetBooleanValues.Exists(Function(o) String.Equals(o, _BooleanValueFound, StringComparison.InvariantCultureIgnoreCase)) = False Then
                        _ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode(InvalidBooleanValueErrorCode, CStr(_BooleanValueFound)))
                        Continue For
                    End If

                Next
            Else
                ' An empty user value is accepted without any error.
                If Not String.IsNullOrEmpty(.UserSuppliedValue) Then
                    If LookupListsService.GetBooleanValues.Exists(Function(o2) String.Equals(o2, .UserSuppliedValue.ToString, StringComparison.InvariantCultureIgnoreCase)) = False Then
                        _ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode(InvalidBooleanValueErrorCode, .UserSuppliedValue.ToString))
                    End If
                End If
            End If

        End With

        Return _ImportFieldValidationResult
    End Function

End Class
