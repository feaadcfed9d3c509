''' <summary>
''' A customs form as CustomsFormRecordService.GetAll lists it.
''' </summary>
Public Class CustomsFormRecord

End Class
