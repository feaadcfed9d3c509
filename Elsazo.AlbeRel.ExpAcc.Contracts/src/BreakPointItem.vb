''' <summary>
''' BStep is nullable while the other numeric fields default to zero, so an unset step stays
''' distinguishable from 0.
''' </summary>
Public Class BreakPointItem

    Property BreakPoint() As Single
    Property WeightRate() As Single
    Property WeightStep() As Single
    Property BeyondWeightStep() As Single
    Property BeyondRate() As Single
    Property FlatRate() As Boolean

    Property PBChargeWeight() As Single
    Property PBBeyondWeight() As Single

    ''' <summary>
    ''' B.Step on the Rate
    ''' </summary>
    ''' <remarks>indicates the weight step the rate was applied upon.</remarks>
    Property BStep() As Single?

End Class
