' Lets the user add or edit the text of one shipper reference. A record handed in through the
' write-only property before loading fills the text box; without one, saving starts a new record.
' OK and Enter both call SaveShipperReference, which needs the form's child validation to pass,
' puts the trimmed text in the record, and checks it with LookupListsService: a clash restores the
' old text and sets an error, otherwise the record is saved and the dialog closes with
' DialogResult.OK.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Public Class frmShipperReferencesAddEdit
    Private _ShipperReferenceRecord As DataEntities.ShipperReferenceRecord = Nothing

    Public WriteOnly Property ShipperReferenceRecord As DataEntities.ShipperReferenceRecord
        Set(value As DataEntities.ShipperReferenceRecord)
            _ShipperReferenceRecord = value
        End Set
    End Property

    Private Sub frmShipperReferenceAddEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If _ShipperReferenceRecord IsNot Nothing Then
            txtReference.Text = _ShipperReferenceRecord.Text
        End If

        ValidationProvider1.AddHandlers()

        txtReference.Focus()

    End Sub

    Private Sub SaveShipperReference()
        If Me.ValidateChildren() Then
            If Nothing Is _ShipperReferenceRecord Then _ShipperReferenceRecord = New DataEntities.ShipperReferenceRecord()
            ' The text is written into the record before the existence check, so this copy lets a
            ' rejected edit be undone.
            Dim PreviousText As String = _ShipperReferenceRecord.Text
            _ShipperReferenceRecord.Text = txtReference.Text.Trim()

            If ValidateShipperReference() Then
                _ShipperReferenceRecord.Text = PreviousText
                ValidationProvider1.SetError(txtReference, ResourcesHelper.ShipperReferenceExistsMessage)
            Else
                ValidationProvider1.SetError(txtReference, String.Empty)
                Elsazo.ClientApps.ClickToShip.Lib.Services.LookupListsService.SaveShipperReferenceRecord(_ShipperReferenceRecord)
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub txtReference_KeyDown(sender As Object, e As KeyEventArgs) Handles txtReference.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveShipperReference()
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SaveShipperReference()
    End Sub

    ''' <summary>
    ''' Closes without saving; the record keeps whatever text it had.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when the service reports the new text as already present; empty trimmed
    ''' text is never sent and yields False.
    ''' </summary>
    Private Function ValidateShipperReference() As Boolean
        Dim Result As Boolean

        If Not String.IsNullOrEmpty(txtReference.Text.Trim()) Then
            Result = Elsazo.ClientApps.ClickToShip.Lib.Services.LookupListsService.ShipperReferenceExists(_ShipperReferenceRecord)

        End If

        Return Result
    End Function


End Class
