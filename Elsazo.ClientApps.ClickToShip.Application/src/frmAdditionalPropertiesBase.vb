''' <summary>
''' Base DevExpress XtraForm that holds one WaybillRecord in a settable Waybill property, which
''' stays Nothing until a caller assigns it.
''' </summary>
Public Class frmAdditionalPropertiesBase
    Inherits DevExpress.XtraEditors.XtraForm

    Private _Waybill As [Lib].DataEntities.WaybillRecord = Nothing
    Public Property Waybill() As [Lib].DataEntities.WaybillRecord
        Get
            Return _Waybill
        End Get
        Set(ByVal value As [Lib].DataEntities.WaybillRecord)
            _Waybill = value
        End Set
    End Property
End Class
