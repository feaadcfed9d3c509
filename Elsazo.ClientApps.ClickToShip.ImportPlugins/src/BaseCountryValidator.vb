' Checks that an import field names a known country, for any validator that supplies its own pair
' of error codes. A mapped source column is scanned one distinct value at a time. Blank cells give
' the "no value" code, and unknown values give the "does not exist" code with the trimmed text as
' detail. A value typed by the user is checked only through the two-letter code lookup. All
' lookups go through LookupListsService.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services


Public Class BaseCountryValidator
    Public Function Execute(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable, NoCountryValueFoundErrorCode As String, CountryDoesNotExistErrorCode As String) As ImportFieldValidationResult
        Dim _ImportFieldValidationResult As New ImportFieldValidationResult With {.FieldName = ImportFieldValidationInput.DisplayName}

        With ImportFieldValidationInput

            If Not String.IsNullOrEmpty(.SourceFieldName) AndAlso .SourceFieldName <> "(none)" Then
                Dim _DistinctCountryValues As List(Of Object) = DataTable.Rows _
                    .Cast(Of DataRow) _
                    .Select(Function(_DataRow) _DataRow(.SourceFieldName)) _
                    .Distinct _
                    .ToList

                For Each _CountryFound As Object In _DistinctCountryValues

                    ' DBNull here and blank or whitespace-only cells in the next check both count
                    ' as missing, so the trimmed string below is never empty.
                    If _CountryFound Is DBNull.Value Then
                        _ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode(NoCountryValueFoundErrorCode, Nothing))
                        Continue For
                    End If

                    If String.IsNullOrEmpty(_CountryFound) OrElse String.IsNullOrWhiteSpace(_CountryFound) Then
                        _ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode(NoCountryValueFoundErrorCode, Nothing))
                        Continue For
                    End If

                    Dim _CountryRecord As CountryRecord = Nothing
                    Dim _CountryCodeRecord As CountryCodeRecord = Nothing
                    ' Trimming happens after Distinct, so " AB" and "AB" are looked up separately
                    ' and, if both are unknown, can add two identical errors.
                    Dim _CountryString = _CountryFound.ToString.Trim

                    ' The trimmed length picks the lookup. For example, " AB " becomes "AB" with
                    ' length 2 and is looked up as a two-letter code, "ABC" with length 3 goes to
                    ' GetCountryCode, and any other length is treated as a country name.
                    Select Case _CountryString.Length
                        Case 2
                            _CountryRecord = LookupListsService.GetByCountryCodeCountryRecord(_CountryString)
                        Case 3
                            _CountryCodeRecord = LookupListsService.GetCountryCode(_CountryString)
                        Case Else
                            _CountryRecord = LookupListsService.GetByCountryNameCountryRecord(_CountryString)
                    End Select

                    ' Only one of the two records is set on each pass, so the value counts as
                    ' unknown when the lookup that ran returned Nothing.
                    If _CountryCodeRecord Is Nothing AndAlso _CountryRecord Is Nothing Then
                        _ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode(CountryDoesNotExistErrorCode, _CountryString))
                        Continue For
                    End If

                Next
            Else
                If Not String.IsNullOrEmpty(.UserSuppliedValue) Then

                    ' Unlike the column branch, the typed value is not trimmed and is looked up
                    ' only through GetByCountryCodeCountryRecord, whatever its length.
                    Dim _CountryRecord As CountryRecord = LookupListsService.GetByCountryCodeCountryRecord(.UserSuppliedValue.ToString)

                    If _CountryRecord Is Nothing Then
                        _ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode(CountryDoesNotExistErrorCode, .UserSuppliedValue.ToString))
                        Return _ImportFieldValidationResult
                    End If

                End If
            End If

        End With

        Return _ImportFieldValidationResult
    End Function

End Class
