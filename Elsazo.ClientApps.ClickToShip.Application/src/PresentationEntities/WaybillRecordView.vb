Namespace PresentationEntities
''' <summary>
''' A waybill as the shipment grids show it: the record's own fields, the status icon and the
''' printed state as text (both set by Helpers.ConvertToWaybillRecordView).
''' </summary>
Public Class WaybillRecordView
    Inherits Elsazo.ClientApps.ClickToShip.Lib.DataEntities.WaybillRecord

    Public Property Image As System.Drawing.Image

    Public Property PrintedFlagText As String

End Class
End Namespace
