Namespace BusinessEntities

    ''' <summary>
    ''' An account's waybill stock per product group ("EXP", "DOM") beside the number of waybills
    ''' it is about to need.
    ''' </summary>
    Public Class AccountRangesCounts
        Public Property AccountNumber As String
        Public Property Ranges As Dictionary(Of String, Integer)
        Public Property WaybillsCount As Integer
    End Class

End Namespace
