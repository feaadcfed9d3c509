' Validates the IOSS field through the inherited pattern check, reporting EmptyIOSSValueFound for
' blank values and RequireIOSSFormat otherwise.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Public Class IOSSValidator
    Inherits BasePatternValidator
    Implements IImportFieldValidator

    Public Function Validate(ImportFieldValidationInput As ImportFieldValidationInput, DataTable As DataTable) As ImportFieldValidationResult Implements IImportFieldValidator.Validate

        ' Needs IM plus exactly ten digits; case is ignored, so lowercase im with ten digits
        ' passes, while nine digits fail.
        Return MyBase.Execute(ImportFieldValidationInput, DataTable, "^(?:IM)[0-9]{10}$", "EmptyIOSSValueFound", "RequireIOSSFormat")

    End Function

End Class
