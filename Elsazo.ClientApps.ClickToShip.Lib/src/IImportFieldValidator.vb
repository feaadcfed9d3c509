' Checks imported DataTable contents against the given input and returns a validation result.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Interface IImportFieldValidator
    Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult
End Interface
