    ''' <summary>
    ''' Represents a BagBulk object.
    ''' </summary>
Public Class BagBulk

        Public Property ActualWeight As Double

        Public Property BagID As String

        Public Property BagsNumber As Integer

        Public Property ConsolGUID As Guid
        Public Property GUID As Guid
        Public Property Remarks As String

        Public Property TS As DateTime

        ''' <summary>
        ''' Unit for ActualWeight is kept as free text; nothing in this class checks it.
        ''' </summary>
        Public Property WeightUnit As String

    End Class
