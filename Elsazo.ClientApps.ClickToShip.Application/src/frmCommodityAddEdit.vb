' Lets the user add or rename one commodity name. A caller may pass an existing record through the
' write-only property before the form loads; otherwise saving creates a new one. The OK button and
' the Enter key both run SaveCommodity, which writes the trimmed text into the record, asks
' LookupListsService whether that name exists, and then either shows an error or saves and closes
' with DialogResult.OK.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Public Class frmCommodityAddEdit
    Private _CommodityListRecord As DataEntities.CommodityListRecord = Nothing

    Public WriteOnly Property CommodityListRecord As DataEntities.CommodityListRecord
        Set(value As DataEntities.CommodityListRecord)
            _CommodityListRecord = value
        End Set
    End Property

    Private Sub frmCommoditiesAddEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If _CommodityListRecord IsNot Nothing Then
            txtReference.Text = _CommodityListRecord.Commodity_Name
        End If

        ValidationProvider1.AddHandlers()

        txtReference.Focus()

    End Sub

    Private Sub SaveCommodity()
        If Me.ValidateChildren() Then
            ' Nothing here means add mode, so a blank record is made to carry the name.
            If Nothing Is _CommodityListRecord Then _CommodityListRecord = New DataEntities.CommodityListRecord()
            ' The record is changed before the duplicate check, so the old name is kept to undo
            ' the change if the name is rejected.
            Dim previousName As String = _CommodityListRecord.Commodity_Name
            _CommodityListRecord.Commodity_Name = txtReference.Text.Trim()

            If ValidateCommodity() Then
                _CommodityListRecord.Commodity_Name = previousName
                ValidationProvider1.SetError(txtReference, ResourcesHelper.CommodityExistsMessage)
            Else
                ValidationProvider1.SetError(txtReference, String.Empty)
                Elsazo.ClientApps.ClickToShip.Lib.Services.LookupListsService.SaveCommodityRecord(_CommodityListRecord)
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtReference.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveCommodity()
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SaveCommodity()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' True means the service found the name already in use; blank trimmed text skips the call and
    ''' leaves the default False.
    ''' </summary>
    Private Function ValidateCommodity() As Boolean
        Dim Result As Boolean

        If Not String.IsNullOrEmpty(txtReference.Text.Trim()) Then
            Result = Elsazo.ClientApps.ClickToShip.Lib.Services.LookupListsService.CommodityExists(_CommodityListRecord)

        End If

        Return Result
    End Function
End Class
