' Validates the customs currency field through the inherited currency lookup, reporting
' NoCustomsCurrencyValueFound for blank values and CustomsCurrencyDoesNotExist for currencies not
' found.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Class CustomsCurrencyValidator
    Inherits BaseCurrencyValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        Return MyBase.Execute(ImportFieldValidationInput, DataTable, "NoCustomsCurrencyValueFound", "CustomsCurrencyDoesNotExist")

    End Function

End Class
