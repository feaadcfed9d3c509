' Provides a dialog for keying in the pieces of a shipment. Callers set DimensionsXML, WeightUnit
' and DimensionalFactor before showing it, and read DimensionsXML, ItemsTotals and PiecesKeyedIn
' after it closes. On load, any existing dimensions XML is turned into ItemRecord rows, appended
' to the grid's BindingSource, and totalled. Editing a row recomputes that row's volume and
' volumetric weight. OK serializes the rows back to XML and recomputes the totals, while Cancel
' leaves the stored XML as it was.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmPieces

    Private _WeightUnit As String = String.Empty
    Private _UnitName As String = String.Empty
    Private _DimensionalFactor As Integer = 0
    Private _DimensionsXML As String = String.Empty

    Private _ItemsTotals As ItemsTotalsRecord = Nothing

    Public Property DimensionsXML As String
        Get
            Return _DimensionsXML
        End Get
        Set(value As String)
            _DimensionsXML = value
        End Set
    End Property

    Public WriteOnly Property WeightUnit As String
        Set(value As String)
            _WeightUnit = value
        End Set
    End Property

    Public WriteOnly Property DimensionalFactor As Integer
        Set(value As Integer)
            _DimensionalFactor = value
        End Set
    End Property

    Public ReadOnly Property ItemsTotals As ItemsTotalsRecord
        Get
            Return _ItemsTotals
        End Get
    End Property

    Public ReadOnly Property PiecesKeyedIn As Boolean
        Get
            ' This is true whenever any XML is held, including XML the caller set before showing
            ' the form, not only after OK.
            Return (Not String.IsNullOrEmpty(_DimensionsXML))
        End Get
    End Property

#Region "Form events"

    Private Sub frmPieces_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Totals are reset on every load, so ItemsTotals is never Nothing once the form has shown,
        ' even when no XML was given.
        _ItemsTotals = New ItemsTotalsRecord

        If Not String.IsNullOrEmpty(_DimensionsXML) Then

            Dim arrItems As List(Of ItemRecord) = Me.LoadPieces

            BindPieces(arrItems)

            CalculateTotal()

        End If

        ' WeightUnit has to be set before the form loads, because this lookup reads it on every
        ' load.
        _UnitName = LookupListsService.GetByIDWeightUnitRecord(_WeightUnit).UnitName

    End Sub

#End Region

#Region "Business functions"

    Private Function LoadPieces() As List(Of ItemRecord)
        Return WaybillService.ConvertDimensionsXmlToItems(_DimensionsXML)
    End Function

    Private Sub BindPieces(Items As List(Of ItemRecord))

        ' DirectCast throws if the grid is bound to anything other than a BindingSource. Rows are
        ' appended to whatever the list already holds rather than replacing it.
        Dim src As BindingSource = DirectCast(gcPieces.DataSource, BindingSource)
        If src IsNot Nothing Then
            If src.List IsNot Nothing Then
                For Each item In Items
                    src.List.Add(item)
                Next
            End If

            gcPieces.RefreshDataSource()
        End If

    End Sub

    Private Sub CalculateTotal()

        Dim bsPieces As BindingSource = DirectCast(gcPieces.DataSource, BindingSource)
        ' With no rows, _ItemsTotals keeps its earlier value, which is the empty record created at
        ' load.
        If (Not bsPieces Is Nothing) AndAlso (Not bsPieces.List Is Nothing) AndAlso (bsPieces.List.Count > 0) Then
            Dim Items As New List(Of ItemRecord)
            ' This assumes the BindingSource wraps a BindingList(Of ItemRecord). The rows are
            ' copied into a List before being passed to the service.
            Items.AddRange(DirectCast(bsPieces.List, BindingList(Of ItemRecord)))

            _ItemsTotals = WaybillService.CalculateItemsTotals(Items)

        End If

    End Sub

#End Region

#Region "Grid events"

    Private Sub gvPieces_RowUpdated(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles gvPieces.RowUpdated

        If Not e.Row Is Nothing Then

            Dim item As ItemRecord = DirectCast(e.Row, ItemRecord)

            ' Volume ignores Pieces, whereas the volumetric weight below receives it. For example,
            ' 10.5 × 2 × 3 gives 63 whatever the piece count.
            item.Volume = Math.Round(item.Length * item.Width * item.Height, 2)

            ' Totals are not refreshed here. They are recalculated only when OK is pressed.
            item.VolumetricWeight = WaybillService.CalculateVolumeWeight(item.Length, item.Width, item.Height, item.Pieces, _WeightUnit, _DimensionalFactor)

            gcPieces.RefreshDataSource()

        End If

    End Sub

    Private Sub gvPieces_KeyDown(sender As Object, e As KeyEventArgs) Handles gvPieces.KeyDown

        Select Case e.KeyCode
            Case Keys.Delete
                Dim selectedRows As Integer() = gvPieces.GetSelectedRows()
                If selectedRows.Length > 0 Then
                    ' Only the first selected row is removed, and its row handle is used directly
                    ' as the list index. Negative handles fail the bounds check and are skipped.
                    Dim rowhandle As Integer = selectedRows(0)
                    Dim bsPieces As BindingSource = DirectCast(gcPieces.DataSource, BindingSource)
                    Dim listPieces As BindingList(Of ItemRecord) = DirectCast(bsPieces.List, BindingList(Of ItemRecord))
                    If rowhandle >= 0 AndAlso rowhandle < listPieces.Count Then
                        listPieces.RemoveAt(rowhandle)
                        gcPieces.RefreshDataSource()
                    End If
                End If
                ' Delete is marked handled even when no row was removed, so the grid never
                ' processes the key itself.
                e.Handled = True

        End Select
    End Sub

#End Region

#Region "Buttons"

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Dim bsPieces As BindingSource = DirectCast(gcPieces.DataSource, BindingSource)
        If (Not bsPieces Is Nothing) AndAlso (Not bsPieces.List Is Nothing) AndAlso (bsPieces.List.Count > 0) Then
            Dim Items As New List(Of ItemRecord)
            Items.AddRange(DirectCast(bsPieces.List, BindingList(Of ItemRecord)))

            ' The XML is written with the current weight unit.
            _DimensionsXML = WaybillService.ConvertItemsToDimensionsXml(Items, _WeightUnit)

            CalculateTotal()

        Else
            _DimensionsXML = String.Empty
            _ItemsTotals = New ItemsTotalsRecord

        End If

        ' The dialog returns OK even with no rows. In that case DimensionsXML is empty and
        ' ItemsTotals holds empty totals.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        ' Cancel leaves _DimensionsXML as it was when the dialog opened.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

#End Region

End Class
