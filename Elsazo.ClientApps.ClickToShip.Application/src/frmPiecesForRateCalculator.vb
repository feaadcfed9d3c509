' Shows a dialog where the caller's pieces can be reviewed, deleted and paired with a weight unit.
' Before showing it, the caller sets Items and SelectedWeightUnit. Load fills the unit combo from
' the lookup service and copies the items into bsItems for the grid. OK writes the edited rows and
' the chosen unit back to those properties; Cancel leaves them as they were.
Imports System.Collections.Generic
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid


Public Class frmPiecesForRateCalculator

    Private _WeightUnits As List(Of WeightUnitRecord) = Nothing
    Private _Items As List(Of ItemRecord) = Nothing

    Private _SelectedWeightUnit As String

#Region "Event Handlers"
    Private Sub frmPiecesForRateCalculator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadWeightUnits()
        BindWeightUnits()

        ' Runs after binding so the stored name can be matched against the loaded units.
        If (Not String.IsNullOrEmpty(SelectedWeightUnit)) Then
            cmbWeightUnits.SelectedValue = SelectedWeightUnit
        End If

        ' Items are copied one by one into bsItems, so deletions don't touch the caller's list
        ' until OK rebuilds it.
        If (_Items Is Nothing) = False Then
            For Each i As ItemRecord In _Items
                bsItems.List.Add(i)
            Next
            gcPieces.DataSource = bsItems
            gcPieces.RefreshDataSource()
        End If
    End Sub

    Private Sub LoadWeightUnits()
        _WeightUnits = LookupListsService.GetAllWeightUnitRecords()
    End Sub

    Private Sub BindWeightUnits()
        cmbWeightUnits.DataSource = _WeightUnits
        cmbWeightUnits.DisplayMember = "UnitName"
        ' Using UnitName as the value makes SelectedValue the unit name string that
        ' SelectedWeightUnit holds and btnOK_Click reads.
        cmbWeightUnits.ValueMember = "UnitName"
        cmbWeightUnits.Refresh()
    End Sub

    Private Sub gvPieces_KeyDown(sender As Object, e As KeyEventArgs) Handles gvPieces.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                Dim rowHandles As Integer() = gvPieces.GetSelectedRows()
                If rowHandles.Length > 0 Then
                    ' Converts the grid row handle to a list position, since the two differ once
                    ' the grid is sorted or filtered; negative values mark rows with no list
                    ' entry.
                    Dim listIndex As Integer = gvPieces.GetDataSourceRowIndex(rowHandles(0))
                    If listIndex >= 0 Then
                        DirectCast(CType(gcPieces.DataSource, BindingSource).List, System.ComponentModel.BindingList(Of ItemRecord)).RemoveAt(listIndex)
                        gcPieces.RefreshDataSource()
                    End If
                End If
                ' Set on every Delete press, even when nothing was removed.
                e.Handled = True
        End Select
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A fresh list is built, so the object the caller passed in is replaced rather than
        ' modified.
        _Items = New List(Of ItemRecord)
        For Each entry In bsItems.List
            _Items.Add(DirectCast(entry, ItemRecord))
        Next
        ' With no selection, the previously set unit is kept.
        If cmbWeightUnits.SelectedValue IsNot Nothing Then
            _SelectedWeightUnit = CStr(cmbWeightUnits.SelectedValue)
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
#End Region

#Region "Properties"
    Public Property Items As List(Of ItemRecord)
        Get
            Return _Items
        End Get
        Set(value As List(Of ItemRecord))
            _Items = value
        End Set
    End Property

    Public Property SelectedWeightUnit As String
        Get
            Return _SelectedWeightUnit
        End Get
        Set(value As String)
            _SelectedWeightUnit = value
        End Set
    End Property
#End Region

End Class
