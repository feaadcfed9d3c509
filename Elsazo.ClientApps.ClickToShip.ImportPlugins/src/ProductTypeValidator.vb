' Checks a product type column, or the single value the user typed in its place, against the
' product type lookup list. When a source column is mapped, each distinct cell value is looked up
' once through LookupListsService. Otherwise only the user-supplied value is looked up. Every
' blank or unknown code adds an error code, and the result is returned even when it holds none.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

''' <summary>
''' Validates wether producttype code exists in the system
''' </summary>
''' <remarks></remarks>
Public Class ProductTypeValidator
    Implements IImportFieldValidator

#Region "Methods "

    ''' <summary>
    ''' Validates product type
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        Dim ImportFieldValidationResult As New ImportFieldValidationResult With {.FieldName = ImportFieldValidationInput.DisplayName}

        'Check whether the user has mapped this column
        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then

            ' Distinct collapses repeated cell values, so rows holding A, A and B cause two
            ' lookups and at most one error per code. Boxed strings compare by value here.
            Dim UniqueValue As List(Of Object) = (From _DataRow As DataRow In DataTable.Rows Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct.ToList

            'Extract the unique codes
            For Each Value As Object In UniqueValue
                ' All blank cells collapse into one DBNull entry, so a column with many empty rows
                ' still yields a single no-value error.
                If Value Is DBNull.Value Then
                    ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("NoProductTypeValueFound", Nothing))
                Else
                    Dim CodeRecord As ProductRecord = LookupListsService.GetByProductCodeProductRecord(Value.ToString)
                    If CodeRecord Is Nothing Then
                        ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("ProductTypeDoesNotExist", {CStr(Value)}))
                    End If
                End If
            Next

        ElseIf Not String.IsNullOrEmpty(ImportFieldValidationInput.UserSuppliedValue) Then

            ' This is reached only when no column is mapped (an empty name or "(none)"). If the
            ' user supplied nothing either, no lookup runs and the result stays empty.
            Dim CodeRecord As ProductRecord = LookupListsService.GetByProductCodeProductRecord(ImportFieldValidationInput.UserSuppliedValue.ToString)
            If CodeRecord Is Nothing Then
                ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("ProductTypeDoesNotExist", {ImportFieldValidationInput.UserSuppliedValue.ToString}))
            End If
        End If

        Return ImportFieldValidationResult

    End Function


#End Region


End Class
