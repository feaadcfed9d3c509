' One period choice for the shipment log search, built through its four-argument constructor: ID,
' display text, an integer value and a flag marking it custom.
Namespace BusinessEntities

    Public Class ShipmentLogSearchFieldPeriod

        Public Property ID As Int32
        Public Property Text As String
        Public Property Value As Int32
        Public Property IsCustom As Boolean

        Public Sub New(ID As Int32, Text As String, Value As Int32, IsCustom As Boolean)
            Me.ID = ID
            Me.Text = Text
            Me.Value = Value
            Me.IsCustom = IsCustom
        End Sub

    End Class

End Namespace
