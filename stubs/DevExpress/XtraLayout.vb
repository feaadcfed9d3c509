' Stands in for DevExpress XtraLayout: the layout items and visibility a card view's layout names.
Namespace DevExpress.XtraLayout

    ''' <summary>An item of a layout: a name, a place and whether it is shown.</summary>
    Public Class BaseLayoutItem
        Inherits Component

        Public Property Name As String = String.Empty
        Public Property Text As String = String.Empty
        Public Property Location As Point
        Public Property Size As Size
        Public Overridable Property Visibility As Utils.LayoutVisibility = Utils.LayoutVisibility.Always
    End Class

    Public Class SimpleLabelItem
        Inherits BaseLayoutItem
    End Class

    Public Class SimpleSeparator
        Inherits BaseLayoutItem
    End Class

End Namespace

Namespace DevExpress.XtraLayout.Utils

    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

End Namespace
