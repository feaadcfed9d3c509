' Pairs a postcode with a mask string, and no matching logic lives here.
Namespace BusinessEntities

Public Class PostCodeMaskMatch

    Public Property PostCode As String

    Public Property Mask As String

End Class

End Namespace
