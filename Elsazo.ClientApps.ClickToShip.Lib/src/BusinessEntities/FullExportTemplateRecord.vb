Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Namespace BusinessEntities
''' <summary>
''' Groups one export template with its detail records (the chosen fields in column order).
''' </summary>
Public Class FullExportTemplateRecord

    Public Property Template() As ExportTemplateRecord = Nothing

    Public Property Details() As List(Of ExportTemplateDetailRecord) = Nothing

End Class
End Namespace
