' Dialog for reordering export fields shown in a grid. The caller sets FieldsToOrder before
' showing it; loading binds that list, each move button swaps Order values between adjacent rows
' and then re-sorts and rebinds, and OK or Cancel sets the dialog result so the caller can read
' the reordered list.
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities


Public Class frmExportTemplateSetupOrderColumns

    Friend Property FieldsToOrder As List(Of OrderedExportFieldRecordView) = Nothing

    Private Sub BindExportFields()
        grdColumns.DataSource = _FieldsToOrder
        ' Sorting is turned off so grid row positions match list indices, which the move handlers
        ' use as indexes.
        grdvColumns.OptionsCustomization.AllowSort = False
        grdColumns.RefreshDataSource()
    End Sub

    Private Sub frmExportTemplates_Load(sender As Object, e As EventArgs) Handles Me.Load
        BindExportFields()
    End Sub

    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        grdvColumns.Focus()
        Dim focusedRow As Integer = grdvColumns.FocusedRowHandle
        ' Row 0 has nothing above it, and negative handles mean no data row is focused.
        If (focusedRow > 0) Then
            With _FieldsToOrder
                Dim temp As Int32 = .Item(focusedRow).Order
                .Item(focusedRow).Order = .Item(focusedRow - 1).Order
                .Item(focusedRow - 1).Order = temp
                ' If rows 1 and 2 have Order 5 and 6, the swap makes them 6 and 5, so sorting
                ' moves the old row 2 to index 1; the new list needs rebinding.
                _FieldsToOrder = _FieldsToOrder.OrderBy(Function(o) o.Order).ToList
            End With
            BindExportFields()
            grdvColumns.Focus()
            grdvColumns.FocusedRowHandle = focusedRow - 1
        End If

    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        grdvColumns.Focus()
        Dim focusedRow As Integer = grdvColumns.FocusedRowHandle
        ' The last row has nothing below it to swap with.
        If (focusedRow >= 0 AndAlso focusedRow < grdvColumns.DataRowCount - 1) Then
            With _FieldsToOrder
                Dim temp As Int32 = .Item(focusedRow).Order
                .Item(focusedRow).Order = .Item(focusedRow + 1).Order
                .Item(focusedRow + 1).Order = temp
                _FieldsToOrder = _FieldsToOrder.OrderBy(Function(o) o.Order).ToList
            End With
            BindExportFields()
            grdvColumns.Focus()
            grdvColumns.FocusedRowHandle = focusedRow + 1
        End If

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
