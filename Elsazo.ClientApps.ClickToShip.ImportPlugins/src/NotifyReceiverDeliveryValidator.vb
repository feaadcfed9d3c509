' Validates the receiver delivery notification field by returning the inherited
' BaseBooleanValidator Execute result, given NoNotifyReceiverDeliveryValueFound and
' InvalidNotifyReceiverDelivery as its two error code arguments.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Class NotifyReceiverDeliveryValidator
    Inherits BaseBooleanValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        Return MyBase.Execute(ImportFieldValidationInput, DataTable, "NoNotifyReceiverDeliveryValueFound", "InvalidNotifyReceiverDelivery")

    End Function
End Class
