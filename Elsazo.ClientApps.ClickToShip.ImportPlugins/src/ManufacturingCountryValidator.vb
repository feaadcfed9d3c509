' Validates the manufacturing country field by returning the result of the inherited
' BaseCountryValidator Execute, passing NoManufacturingCountryValueFound and
' ManufacturingCountryDoesNotExist as its two error code arguments.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Class ManufacturingCountryValidator
    Inherits BaseCountryValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        Return MyBase.Execute(ImportFieldValidationInput, DataTable, "NoManufacturingCountryValueFound", "ManufacturingCountryDoesNotExist")

    End Function
End Class
