Public Class CustomerRatesheetDetailBreakpoint
    Property ID() As Integer
    Property RateSheetDetailsID() As Integer
    Property BreakPoint() As Single
    ''' <summary>
    ''' WeightStep and WeightRate may be Nothing here, but are plain Single in BreakPointItem, so
    ''' copying across must choose a value for Nothing.
    ''' </summary>
    Property WeightStep() As Nullable(Of System.Single)
    Property WeightRate() As Nullable(Of System.Single)
    Property BeyondRate() As Single
    Property FlatRate() As Boolean
    Property CreatedBy() As String
    Property ModifiedBy() As String
    ''' <summary>
    ''' Unlike the other classes, ModifiedDate may be Nothing here.
    ''' </summary>
    Property ModifiedDate() As Nullable(Of Date)
    Property TS() As Date
    ''' <summary>
    ''' B.Step on the Rate
    ''' </summary>
    ''' <remarks>indicates the weight step the rate was applied upon.</remarks>
    Property BStep() As Single?
    ''' <summary>
    ''' Calculated Rate after applying the weight step and flatrate
    ''' </summary>
    ''' <remarks>This field is not calculated just appropriate values are set</remarks>
    Property Rate() As Single?
End Class
