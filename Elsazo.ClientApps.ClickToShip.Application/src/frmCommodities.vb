' Maintains two lookup lists, commodities and shipper references, each on its own ribbon page with
' its own grid. Load fetches both lists from LookupListsService and shows the page chosen by
' SelectedPage. Add and edit open modal dialogs, and delete goes straight to the service after a
' confirmation. Any change that is confirmed rebinds the affected grid from the service, so the
' grids always show re-fetched data rather than local edits.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmCommodities

#Region " Private Data Members "

    ''' <summary>
    ''' Holds the list from the most recent bind and is the grid's data source; each bind replaces
    ''' it with a fresh list.
    ''' </summary>
    Private _Commidities As List(Of CommodityListRecord) = Nothing
    Private _ShipperReferences As List(Of ShipperReferenceRecord) = Nothing
    ''' <summary>
    ''' Page to open on load: 0 is commodities, 1 is shipper references; any other value leaves the
    ''' designer's default page and grid visibility untouched.
    ''' </summary>
    Private _SelectedPage As Integer = 0

#End Region

    ''' <summary>
    ''' Only Load reads this, so it must be set before the form is shown; CType throws on values
    ''' that can't convert to Integer, such as "abc".
    ''' </summary>
    Public WriteOnly Property SelectedPage() As Object
        Set(ByVal Value As Object)
            _SelectedPage = CType(Value, Integer)
        End Set
    End Property

    ''' <summary>
    ''' Both lists are bound whatever the starting page, so switching pages later needs no fetch.
    ''' </summary>
    Private Sub frmCommodities_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BindCommodities()
        Me.BindShipperReferences()
        ' These visibility pairs repeat the ones in rcManageCommodities_SelectedPageChanged and
        ' must stay in step if pages are added.
        Select Case _SelectedPage
            Case 0 'Commodities
                Me.rcManageCommodities.SelectedPage = Me.rpCommodities
                Me.grdCommodities.Visible = True
                Me.grdShipperReferences.Visible = False
            Case 1
                Me.rcManageCommodities.SelectedPage = Me.rpShipperReferences
                Me.grdCommodities.Visible = False
                Me.grdShipperReferences.Visible = True
        End Select
    End Sub

#Region " Commodities "

    ''' <summary>
    ''' The dialog gets no record here, which is what separates adding from EditCommodity.
    ''' </summary>
    Private Sub AddCommodity()
        Using frmCommodity As New frmCommodityAddEdit
            If frmCommodity.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'The data was added so rebind - only if a record was added.
                Me.BindCommodities()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' GetFocusedRow returns Nothing when the grid is empty or no row is focused, and then the
    ''' method does nothing.
    ''' </summary>
    Private Sub EditCommodity()
        Dim _Commodity As CommodityListRecord

        _Commodity = CType(Me.grdvCommodities.GetFocusedRow(), CommodityListRecord)
        If Not _Commodity Is Nothing Then
            Using frmCommodity As New frmCommodityAddEdit
                ' The dialog receives the grid's own record object; only an OK result triggers a
                ' rebind.
                frmCommodity.CommodityListRecord = _Commodity
                If frmCommodity.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    'The data was updated so rebind.
                    Me.BindCommodities()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No (Button2), so pressing Enter does not delete.
    ''' </summary>
    Private Sub DeleteCommidity()
        Dim _Commodity As CommodityListRecord
        _Commodity = CType(Me.grdvCommodities.GetFocusedRow(), CommodityListRecord)

        If Not _Commodity Is Nothing Then
            'Confirm before deleting
            If MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                ' After the service deletes the record, the list is re-fetched rather than the row
                ' being removed locally, so the grid matches stored data.
                LookupListsService.DeleteCommodityRecord(_Commodity)
                Me.BindCommodities()
            End If
        End If
    End Sub

#End Region

#Region " Shhipper References "

    ''' <summary>
    ''' Replaces the cached list and data source, then RefreshDataSource makes the grid re-read it.
    ''' </summary>
    Private Sub BindShipperReferences()
        _ShipperReferences = LookupListsService.GetAllShipperReferences()
        Me.grdShipperReferences.DataSource = _ShipperReferences
        Me.grdShipperReferences.RefreshDataSource()
    End Sub

    Private Sub grdShipperReferences_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdShipperReferences.DoubleClick
        Me.EditShipperReference()
    End Sub

    Private Sub bbiAddShipperReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiAddShipperReference.ItemClick
        Me.AddShipperReference()
    End Sub
    Private Sub bbiEditShipperReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiEditShipperReference.ItemClick
        Me.EditShipperReference()
    End Sub
    Private Sub bbiDeleteShipperReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiDeleteShipperReference.ItemClick
        Me.DeleteShipperReference()
    End Sub

    Private Sub bbiCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiCancelCommodity.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' PageIndex 0 and 1 follow the same mapping as _SelectedPage; other indexes leave the grids as
    ''' they were.
    ''' </summary>
    Private Sub rcManageCommodities_SelectedPageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rcManageCommodities.SelectedPageChanged
        Select Case Me.rcManageCommodities.SelectedPage.PageIndex
            Case 0
                Me.grdCommodities.Visible = True
                Me.grdShipperReferences.Visible = False
            Case 1
                Me.grdCommodities.Visible = False
                Me.grdShipperReferences.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as AddCommodity: the grid is rebound only if the dialog returns OK.
    ''' </summary>
    Private Sub AddShipperReference()
        Using frmAddShipperReference As New frmShipperReferencesAddEdit
            If frmAddShipperReference.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'The data was added so rebind - only if a record was added.
                Me.BindShipperReferences()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same flow as EditCommodity, using the shipper reference grid view's focused row.
    ''' </summary>
    Private Sub EditShipperReference()
        Dim _ShipperReference As ShipperReferenceRecord

        _ShipperReference = CType(Me.grdvShipperReferences.GetFocusedRow(), ShipperReferenceRecord)
        If Not _ShipperReference Is Nothing Then
            Using frmEditShipperReference As New frmShipperReferencesAddEdit
                frmEditShipperReference.ShipperReferenceRecord = _ShipperReference
                If frmEditShipperReference.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    'The data was updated so rebind.
                    Me.BindShipperReferences()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same confirm-then-delete flow as DeleteCommidity, with No as the default button.
    ''' </summary>
    Private Sub DeleteShipperReference()
        Dim _ShipperReference As ShipperReferenceRecord
        _ShipperReference = CType(Me.grdvShipperReferences.GetFocusedRow(), ShipperReferenceRecord)

        If Not _ShipperReference Is Nothing Then
            'Confirm before deleting
            If MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                LookupListsService.DeleteShipperReferenceRecord(_ShipperReference)
                Me.BindShipperReferences()
            End If
        End If
    End Sub

#End Region

#Region " Binding Routines "

    ''' <summary>
    ''' Re-fetches every commodity record on each call; it is used by Load and after every confirmed
    ''' add, edit or delete.
    ''' </summary>
    Private Sub BindCommodities()
        _Commidities = LookupListsService.GetAllCommodityListRecords()
        Me.grdCommodities.DataSource = _Commidities
        Me.grdCommodities.RefreshDataSource()
    End Sub

#End Region

#Region " Button Bar Events "
    ''' <summary>
    ''' Double-clicking anywhere on the grid edits the focused row, and does nothing if no row is
    ''' focused.
    ''' </summary>
    Private Sub grdCommodities_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCommodities.DoubleClick
        Me.EditCommodity()
    End Sub
    Private Sub bbiAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiAddCommodity.ItemClick
        Me.AddCommodity()
    End Sub
    Private Sub bbiEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiEditCommodity.ItemClick
        Me.EditCommodity()
    End Sub
    Private Sub bbiDelete_Click(sender As System.Object, e As System.EventArgs) Handles bbiDeleteCommodity.ItemClick
        Me.DeleteCommidity()
    End Sub
    ''' <summary>
    ''' Both cancel buttons only close the form; nothing is pending, because each change is already
    ''' saved through a dialog or the service.
    ''' </summary>
    Private Sub bbiCancelShipperReference_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancelShipperReference.ItemClick
        Me.Close()
    End Sub


#End Region

End Class
