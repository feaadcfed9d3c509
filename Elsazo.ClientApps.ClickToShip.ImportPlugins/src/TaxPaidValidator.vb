Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

''' <summary>
''' Validates whether TaxPaid flag is defined and a real boolean value
''' </summary>
Public Class TaxPaidValidator
    Inherits BaseBooleanValidator
    Implements IImportFieldValidator


#Region "Methods "

    ''' <summary>
    ''' Validates TaxPaid value, Raises NoTaxPaidFlagFound if no flag provided (this value is mandatory)
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        ' Passes the error codes for a missing TaxPaid flag and for a value that is not a boolean
        ' to the shared Execute inherited from BaseBooleanValidator.
        Return Execute(ImportFieldValidationInput, DataTable, "NoTaxPaidValueFound", "InvalidTaxPaid")

    End Function

#End Region
End Class
