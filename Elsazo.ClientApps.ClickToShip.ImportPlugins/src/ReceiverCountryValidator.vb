Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

''' <summary>
''' Validates whether receiver country exists in the system
''' </summary>
''' <remarks></remarks>
Public Class ReceiverCountryValidator
    Inherits BaseCountryValidator
    Implements IImportFieldValidator

#Region "Methods "

    ''' <summary>
    ''' Validates receiver country
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        ' Passes this field's error codes for a missing value and for a country not found to the
        ' shared Execute inherited from BaseCountryValidator. Shipper and receiver country checks
        ' differ only in these two codes.
        Return Execute(ImportFieldValidationInput, DataTable, "NoReceiverCountryValueFound", "ReceiverCountryDoesNotExist")
    End Function

#End Region


End Class
