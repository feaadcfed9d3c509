' Validates the shipper delivery notification field by returning the inherited
' BaseBooleanValidator Execute result, given NoNotifyShipperDeliveryValueFound and
' InvalidNotifyShipperDelivery as its two error code arguments.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Class NotifyShipperDeliveryValidator
    Inherits BaseBooleanValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        Return MyBase.Execute(ImportFieldValidationInput, DataTable, "NoNotifyShipperDeliveryValueFound", "InvalidNotifyShipperDelivery")

    End Function
End Class
