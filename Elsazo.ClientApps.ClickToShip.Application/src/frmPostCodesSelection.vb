' A dialog that shows a caller-supplied list of post code query results in a grid and returns the
' row the user picks. The caller assigns PostCodes before showing it and reads SelectedPostCode
' once it closes with OK. Double-click and OK share one selection routine, while Cancel closes
' without recording a choice.
Imports Elsazo.ClientApps.ClickToShip.Lib

Public Class frmPostCodesSelection

    Private _PostCodes As List(Of BusinessEntities.PostCodeQuery) = Nothing
    Private _SelectedPostCode As BusinessEntities.PostCodeQuery = Nothing
    Public ReadOnly Property SelectedPostCode() As BusinessEntities.PostCodeQuery
        Get
            Return _SelectedPostCode
        End Get
    End Property

    Public WriteOnly Property PostCodes() As List(Of BusinessEntities.PostCodeQuery)
        Set(ByVal value As List(Of BusinessEntities.PostCodeQuery))
            _PostCodes = value
        End Set
    End Property

    Private Sub frmPostCodesSelection_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' The grid is only bound when a list was assigned, so PostCodes must be set before the
        ' form loads.
        If _PostCodes IsNot Nothing Then
            grdResults.DataSource = _PostCodes
            grdResults.RefreshDataSource()
        End If

    End Sub

    Private Sub SelectPostCode()

        ' With no focused row nothing happens and the dialog stays open, so SelectedPostCode
        ' remains Nothing.
        If (grdvResults.GetFocusedRow IsNot Nothing) Then
            _SelectedPostCode = CType(grdvResults.GetFocusedRow, BusinessEntities.PostCodeQuery)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub grdResults_DoubleClick(sender As System.Object, e As System.EventArgs) Handles grdResults.DoubleClick
        SelectPostCode()
    End Sub

    Private Sub bbiOK_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
        SelectPostCode()
    End Sub

    Private Sub bbiCancel_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub

End Class
