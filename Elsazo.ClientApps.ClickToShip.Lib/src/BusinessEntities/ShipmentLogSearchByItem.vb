' One option for a shipment log search: an ID, display text, a ShipmentLogSearchByType and a
' property name. The only constructor takes all four, so the property defaults are always
' overwritten.
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums

Namespace BusinessEntities

    Public Class ShipmentLogSearchByItem

        Public Property ID As Int32 = 0
        Public Property Text As String = String.Empty
        Public Property Type As ShipmentLogSearchByType
        Public Property PropertyName As String

        Public Sub New(ID As Int32, Text As String, Type As ShipmentLogSearchByType, PropertyName As String)
            Me.ID = ID
            Me.Text = Text
            Me.Type = Type
            Me.PropertyName = PropertyName
        End Sub

    End Class

End Namespace
