' Validates an address country import field by handing it to the shared country check, along with
' the error codes for a missing country value and for a country that cannot be found.
Imports System.Data
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services


Public Class AddressCountryValidator
    Inherits BaseCountryValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        Return Execute(ImportFieldValidationInput, DataTable, "NoAddressCountryValueFound", "AddressCountryDoesNotExist")
    End Function

End Class
