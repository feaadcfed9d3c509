' Validates the shipper shipping notification field by returning the inherited
' BaseBooleanValidator Execute result, given NoNotifyShipperShippingValueFound and
' InvalidNotifyShipperShipping as its two error code arguments.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Class NotifyShipperShippingValidator
    Inherits BaseBooleanValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        Return MyBase.Execute(ImportFieldValidationInput, DataTable, "NoNotifyShipperShippingValueFound", "InvalidNotifyShipperShipping")

    End Function
End Class
