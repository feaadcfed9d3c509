' Checks service codes from a mapped import column, or from the value the user supplied, against
' the service lookup list. Each distinct cell is split on commas, so one cell can name several
' services, and each resulting code is looked up separately through LookupListsService. Unlike the
' other lookup validators here, blank cells are skipped rather than reported, so this field never
' raises a missing-value error. One error is added per unknown code, and the result is returned
' whether or not any were found.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

''' <summary>
''' Validates wether service code exists in the system
''' </summary>
''' <remarks></remarks>
Public Class ServicesValidator
    Implements IImportFieldValidator

#Region "Methods "

    ''' <summary>
    ''' Validates service
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        Dim ImportFieldValidationResult As New ImportFieldValidationResult With {.FieldName = ImportFieldValidationInput.DisplayName}

        If Not String.IsNullOrEmpty(ImportFieldValidationInput.SourceFieldName) AndAlso ImportFieldValidationInput.SourceFieldName <> "(none)" Then
            ' Distinct works on the whole cell text, so "A,X" and "B,X" are both kept and an
            ' unknown X is reported twice.
            Dim UniqueValue As List(Of Object) = (From _DataRow As DataRow In DataTable.Rows Select _DataRow(ImportFieldValidationInput.SourceFieldName)).Distinct.ToList

            'Extract the unique service codes
            For Each Value As Object In UniqueValue
                ' The DBNull test must come first, because AndAlso then skips CStr, which cannot
                ' convert DBNull to a string.
                If Value IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(CStr(Value)) Then

                    'Servicecode can be contain list of codes, split string before looking up code
                    Dim ServiceCodes As New List(Of String)
                    If Value.ToString.Contains(",") Then
                        ' RemoveEmptyEntries drops gaps, so "A,,B" yields A and B. Parts are not
                        ' trimmed, so "A, B" looks up " B" with its leading space.
                        ServiceCodes.AddRange(Value.ToString.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries))
                    Else
                        ServiceCodes.Add(Value.ToString)
                    End If
                    For Each ServiceCode As String In ServiceCodes
                        Dim ServiceRecords As List(Of ServiceRecord) = LookupListsService.GetByServiceCodeServiceRecords(ServiceCode)
                        ' An empty list is treated the same as Nothing, meaning the code is
                        ' unknown.
                        If ServiceRecords Is Nothing OrElse ServiceRecords.Count = 0 Then
                            ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("ServiceDoesNotExist", {ServiceCode}))
                        End If
                    Next
                End If
            Next
        ElseIf Not String.IsNullOrEmpty(CStr(ImportFieldValidationInput.UserSuppliedValue)) Then
            Dim ServiceCodes As New List(Of String)
            If ImportFieldValidationInput.UserSuppliedValue.ToString.Contains(",") Then
                ServiceCodes.AddRange(ImportFieldValidationInput.UserSuppliedValue.ToString.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries))
            Else
                ServiceCodes.Add(ImportFieldValidationInput.UserSuppliedValue.ToString)
            End If
            ' The user-supplied value follows the same rules as a cell: split on commas, one
            ' lookup and at most one error per part.
            For Each ServiceCode As String In ServiceCodes
                Dim ServiceRecords As List(Of ServiceRecord) = LookupListsService.GetByServiceCodeServiceRecords(ServiceCode)
                If ServiceRecords Is Nothing OrElse ServiceRecords.Count = 0 Then
                    ImportFieldValidationResult.ErrorCodes.Add(New ErrorCode("ServiceDoesNotExist", {ServiceCode}))
                End If
            Next
        End If

        Return ImportFieldValidationResult

    End Function


#End Region
End Class
