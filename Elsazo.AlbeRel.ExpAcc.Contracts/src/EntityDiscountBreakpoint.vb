''' <summary>
''' Holds one breakpoint row that carries a DiscountID integer. Break, Rate and both dates are
''' nullable and start as Nothing.
''' </summary>
Public Class EntityDiscountBreakpoint
#Region "properties"
    Public Property ID As Int32
    Public Property DiscountID As Int32
    Public Property Break As Single?
    Public Property Rate As Single?
    Public Property CreatedBy As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Date?
    Public Property TS As Date?
#End Region
End Class
