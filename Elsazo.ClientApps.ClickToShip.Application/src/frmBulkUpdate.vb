' Lets the user enter values for a list of bulk-update fields and apply only the changed ones to a
' given set of waybills. On load it lists the waybill numbers and builds the field list twice from
' the lookup service: one copy is bound to the grid and edited, the other is kept as a baseline.
' Grid edits are written straight into the edited copy. On OK the two copies are joined by ID, and
' only rows whose value differs are passed to the progress form with the waybills.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository


Public Class frmBulkUpdate

    Private _Waybills As List(Of WaybillRecord) = Nothing
    ''' <summary>
    ''' Must be set before the form loads, because Load walks this list to fill the list box.
    ''' </summary>
    Public WriteOnly Property Waybills() As List(Of WaybillRecord)
        Set(ByVal value As List(Of WaybillRecord))
            _Waybills = value
        End Set
    End Property

    Private _BulkUpdateFields As List(Of BulkUpdateFieldRecordView) = Nothing
    Private _OriginalBulkUpdateFields As List(Of BulkUpdateFieldRecordView) = Nothing

    Private repCheckBox As RepositoryItemCheckEdit = Nothing
    Private repText As RepositoryItemTextEdit = Nothing


#Region "Form Events"

    Private Sub frmBulkUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillWaybills()

        _BulkUpdateFields = _
            LookupListsService.GetAllBulkUpdateFields _
            .ConvertAll(Of BulkUpdateFieldRecordView)(AddressOf Helpers.ConvertToBulkUpdateFieldReordView)

        ' Converted a second time to serve as the unedited baseline that bbiOk_ItemClick compares
        ' against.
        _OriginalBulkUpdateFields = _
            LookupListsService.GetAllBulkUpdateFields _
            .ConvertAll(Of BulkUpdateFieldRecordView)(AddressOf Helpers.ConvertToBulkUpdateFieldReordView)

        grdBulkUpdate.DataSource = _BulkUpdateFields
        grdBulkUpdate.RefreshDataSource()
    End Sub
#End Region

#Region "Private Methods"
    Private Sub FillWaybills()
        lbWaybills.Items.Clear()
        For Each objWaybill As WaybillRecord In _Waybills
            lbWaybills.Items.Add(objWaybill.Waybill_No)
        Next
    End Sub
#End Region

#Region "Form Control Events - Grid"
    Private Sub grdvBulkUpdate_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles grdvBulkUpdate.CellValueChanging
        ' Uses the row handle as a list index, so it relies on grid rows staying in list order.
        ' Writing on Changing keeps the list current before the grid commits the cell.
        _BulkUpdateFields(e.RowHandle).Value = e.Value
    End Sub

    Private Sub grdvBulkUpdate_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles grdvBulkUpdate.CustomRowCellEdit
        Dim objBULkUpdateField As BulkUpdateFieldRecordView = grdvBulkUpdate.GetRow(e.RowHandle)
        If Not objBULkUpdateField Is Nothing Then
            Dim view As GridView = sender
            ' Only the second visible column gets a per-row editor: DataType 1 gets a text box, 2
            ' a check box, and any other type keeps the column's default editor.
            Select Case e.Column.VisibleIndex
                Case 1
                    Select Case objBULkUpdateField.DataType
                        Case 1
                            repText = New RepositoryItemTextEdit
                            e.RepositoryItem = repText
                        Case 2
                            repCheckBox = New RepositoryItemCheckEdit()
                            e.RepositoryItem = repCheckBox
                    End Select
            End Select
        End If
    End Sub
#End Region

#Region "Form Control Events - Buttons"
    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiOk_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOk.ItemClick
        ' For example, if three fields are loaded and only one value was edited, this yields a
        ' single record.
        Dim lstModifiedRecords = _
            (From _ModifiedRecord In _BulkUpdateFields _
            Join _OriginalRecord In _OriginalBulkUpdateFields On _ModifiedRecord.ID Equals _OriginalRecord.ID _
            Where _OriginalRecord.Value <> _ModifiedRecord.Value).Select(Function(yp) yp._ModifiedRecord).ToList

        ' With no changes there is nothing to apply, so the progress form is skipped.
        If lstModifiedRecords.Count = 0 Then
            Me.Close()
            Exit Sub
        End If

        Using frm As New frmBulkUpdateProgress(Me, _Waybills, lstModifiedRecords)
            ' The form closes only on a True result. Otherwise it stays open with the user's edits
            ' intact.
            If frm.Execute(True) Then
                Me.Close()
            End If
        End Using
    End Sub
#End Region

    

End Class
