Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

''' <summary>
''' Validates whether shield currency code exists in the system
''' </summary>
Public Class ShieldCurrencyValidator
    Inherits BaseCurrencyValidator
    Implements IImportFieldValidator


#Region "Methods "

    ''' <summary>
    ''' Validates declared currency value
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        ' Passes this field's error codes for a missing currency and for an unknown currency to
        ' the shared Execute inherited from BaseCurrencyValidator.
        Return Execute(ImportFieldValidationInput, DataTable, "NoShieldCurrencyValueFound", "ShieldCurrencyDoesNotExist")

    End Function

#End Region
End Class
