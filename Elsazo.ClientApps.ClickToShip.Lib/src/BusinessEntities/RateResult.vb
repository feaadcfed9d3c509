' Carries one rate quote with its weights, weight unit and a dimensions XML string. It also offers
' two display strings built from those values.
Namespace BusinessEntities
Public Class RateResult

    Public Property Code As String = String.Empty
    Public Property Description As String = String.Empty
    Public Property Amount As Double = 0
    Public Property Currency As String = String.Empty
    Public Property Pieces As Integer = 0
    Public Property GrossWeight As Double = 0
    Public Property VolumetricWeight As Double = 0
    Public Property WeightUnit As String = String.Empty
    ''' <summary>
    ''' This property has no initializer, but as a Double it still starts at zero.
    ''' </summary>
    Public Property ChargeableWeight As Double
    Public Property DimensionsXml As String = String.Empty

    Public ReadOnly Property CodeDescription() As String
        Get
            ' For example, Description "Express" and Code "P" give "Express (P)".
            Return String.Format("{0} ({1})", Description, Code)
        End Get
    End Property

    Public ReadOnly Property Rate() As String
        Get
            ' A zero amount shows as N/A instead of a price. Otherwise 42.5 with currency USD
            ' gives "42.5 USD", with the number formatted in the current culture.
            If Amount = 0 Then
                Return "N/A"
            Else
                Return Amount.ToString & " " & Currency
            End If
        End Get
    End Property

End Class
End Namespace
