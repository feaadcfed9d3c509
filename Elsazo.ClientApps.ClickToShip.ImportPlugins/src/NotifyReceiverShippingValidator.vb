' Validates the receiver shipping notification field by returning the inherited
' BaseBooleanValidator Execute result, given NoNotifyReceiverShippingValueFound and
' InvalidNotifyReceiverShipping as its two error code arguments.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Class NotifyReceiverShippingValidator
    Inherits BaseBooleanValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        Return MyBase.Execute(ImportFieldValidationInput, DataTable, "NoNotifyReceiverShippingValueFound", "InvalidNotifyReceiverShipping")

    End Function
End Class
