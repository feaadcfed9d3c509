Imports System.Drawing
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Namespace BusinessEntities

    ''' <summary>
    ''' An import field definition as the import screens show it: with its display name and
    ''' category, and the source column or value the user maps to it.
    ''' </summary>
    Public Class ImportFieldDefinitionExtendedRecord
        Inherits ImportFieldDefinitionRecord

        Public Property DisplayName As String
        Public Property Category As String
        Public Property Image As Image
        Public Property SrcFldName As String
        Public Property UserSuppliedValue As Object
        ''' <summary>The colour the columns grid gives the field's text: green when required and unmapped, red on an error.</summary>
        Public Property BackGroundColor As Color

    End Class

End Namespace
