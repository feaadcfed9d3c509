Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

''' <summary>
''' Validates whether Shipper country exists in the system
''' </summary>
''' <remarks></remarks>
Public Class ShipperCountryValidator
    Inherits BaseCountryValidator
    Implements IImportFieldValidator

#Region "Methods "

    ''' <summary>
    ''' Validates Shipper country
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        Return Execute(ImportFieldValidationInput, DataTable, "NoShipperCountryValueFound", "ShipperCountryDoesNotExist")
    End Function

#End Region


End Class
