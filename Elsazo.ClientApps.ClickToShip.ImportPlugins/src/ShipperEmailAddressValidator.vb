Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

''' <summary>
''' Validates whether shipper email address exists in the system
''' </summary>
''' <remarks></remarks>
Public Class ShipperEmailAddressValidator
    Inherits BaseEmailAddressValidator
    Implements IImportFieldValidator

#Region "Methods "

    ''' <summary>
    ''' Validates shipper Email Address
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        Return Execute(ImportFieldValidationInput, DataTable, "NoShipperEmailAddressValueFound", "InvalidShipperEmailAddress")
    End Function

#End Region


End Class
