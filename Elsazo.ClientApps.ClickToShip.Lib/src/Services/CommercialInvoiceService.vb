' Stores commercial invoices for waybills as a header record plus item records linked through
' InvoiceID. GetByWaybillIDCommInvoiceRecord reads a waybill's header and its items.
' SaveDefaultCommercialInvoice builds a one-item invoice from waybill fields and passes it to
' SaveCommInvoiceRecord. That method replaces the invoice's items and inserts or updates the
' header inside a transaction.
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework
Namespace Services
    Public Class CommercialInvoiceService

        ''' <summary>
        ''' Returns Nothing when the waybill has no invoice, and CommInvoiceItemRecords is then left
        ''' exactly as the caller passed it. Only the first matching header is used.
        ''' </summary>
        Public Shared Function GetByWaybillIDCommInvoiceRecord(WaybillID As String, ByRef CommInvoiceItemRecords As List(Of CommInvoiceItemRecord)) As CommInvoiceRecord
            Using oData As New DBMain(False)
                Dim CommInvoiceRecord As CommInvoiceRecord = oData.DB.SelectAll(Of CommInvoiceRecord)("WaybillID", WaybillID).FirstOrDefault()
                If CommInvoiceRecord IsNot Nothing Then
                    CommInvoiceItemRecords = oData.DB.SelectAll(Of CommInvoiceItemRecord)("InvoiceID", CommInvoiceRecord.ID)
                End If
                Return CommInvoiceRecord
            End Using
        End Function

        ''' <summary>
        ''' Number, HsCode and Reference start empty, and the date is taken at call time.
        ''' Description_Of_Goods fills both the item Description and UnitType. Quantity comes from
        ''' the piece count, and UnitPrice from the customs value.
        ''' </summary>
        Public Shared Sub SaveDefaultCommercialInvoice(WaybillRecord As WaybillRecord)
            Dim CommInvoiceRecord As New CommInvoiceRecord
            CommInvoiceRecord.WaybillID = WaybillRecord.ID
            CommInvoiceRecord.Currency = WaybillRecord.COD_Currency
            CommInvoiceRecord.Date = Date.Now
            CommInvoiceRecord.Number = String.Empty
            CommInvoiceRecord.ExportReason = WaybillRecord.Comments
            Dim CommInvoiceItemsRecords As New List(Of CommInvoiceItemRecord)
            Dim CommInvoiceItemRecord As New CommInvoiceItemRecord
            CommInvoiceItemRecord.Description = WaybillRecord.Description_Of_Goods
            CommInvoiceItemRecord.ManufacturingCountry = WaybillRecord.Shpr_Country
            CommInvoiceItemRecord.Quantity = WaybillRecord.No_of_Pieces
            CommInvoiceItemRecord.UnitPrice = WaybillRecord.Customs_Value
            CommInvoiceItemRecord.UnitType = WaybillRecord.Description_Of_Goods
            CommInvoiceItemRecord.HsCode = String.Empty
            CommInvoiceItemRecord.Reference = String.Empty
            CommInvoiceItemsRecords.Add(CommInvoiceItemRecord)
            SaveCommInvoiceRecord(CommInvoiceRecord, CommInvoiceItemsRecords)
        End Sub

        ''' <summary>
        ''' Both arguments are changed in place: the header may get its ID from Add, and each item
        ''' gets its InvoiceID.
        ''' </summary>
        Public Shared Sub SaveCommInvoiceRecord(ByRef CommInvoiceRecord As CommInvoiceRecord, ByRef CommInvoiceItemsRecords As List(Of CommInvoiceItemRecord))
            Using oData As New DBMain(True)
                ' Old items are deleted before the header is saved, so the list passed in fully
                ' replaces them. For a new invoice the ID is 0, so this targets Invoice_ID 0.
                oData.DB.ExecuteNonQuery("DELETE FROM CommInvoiceItems WHERE Invoice_ID = " & CommInvoiceRecord.ID.ToString)
                ' An ID of 0 marks an unsaved header. The item loop reads CommInvoiceRecord.ID
                ' after this step, so the items take whatever ID the header holds after Add or
                ' Update.
                If CommInvoiceRecord.ID = 0 Then
                    oData.DB.Add(CommInvoiceRecord)
                Else
                    oData.DB.Update(CommInvoiceRecord)
                End If
                For Each CommInvoiceItemsRecord As CommInvoiceItemRecord In CommInvoiceItemsRecords
                    CommInvoiceItemsRecord.InvoiceID = CommInvoiceRecord.ID
                    oData.DB.Add(CommInvoiceItemsRecord)
                Next
                ' If any step above throws, this commit is not reached.
                oData.DB.CompleteTransaction()
            End Using
        End Sub

    End Class
End Namespace
