''' <summary>
''' The commercial invoice WaybillService picks for a domestic waybill to TUN; it prints the
''' invoice as CommercialInvoice lays it out.
''' </summary>
Public Class CommercialInvoice_TUN_DOM
    Inherits CommercialInvoice
End Class
