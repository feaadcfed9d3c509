Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

''' <summary>
''' Validates whether receiver email address exists in the system
''' </summary>
''' <remarks></remarks>
Public Class ReceiverEmailAddressValidator
    Inherits BaseEmailAddressValidator
    Implements IImportFieldValidator

#Region "Methods "

    ''' <summary>
    ''' Validates receiver Email Address
    ''' </summary>
    ''' <param name="ImportFieldValidationInput"></param>
    ''' <param name="DataTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, ByVal DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate
        ' Passes this field's error codes for a missing address and for an invalid address to the
        ' shared Execute inherited from BaseEmailAddressValidator. The shipper and receiver checks
        ' differ only in these codes.
        Return Execute(ImportFieldValidationInput, DataTable, "NoReceiverEmailAddressValueFound", "InvalidReceiverEmailAddress")
    End Function

#End Region


End Class
