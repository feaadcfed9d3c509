' Pairs a waybill number with one item number, both held as strings.
Namespace BusinessEntities
Public Class ItemReport

    Public Property WaybillNumber As String
    Public Property ItemNumber As String

End Class
End Namespace
