''' <summary>
''' Shows shipment validation errors in a text box. The caller sets the write-only ValidationErrors
''' string before the form loads. On Load, a string containing "!!" is turned into error codes by
''' ValidationSession.ToErrorCodes and then into messages by ResourcesHelper; any other string is
''' shown unchanged. Close returns Cancel.
''' </summary>
Public Class frmShipmentValidationErrors

    Private _ValidationErrors As String = String.Empty
    Public WriteOnly Property ValidationErrors As String
        Set(value As String)
            _ValidationErrors = value
        End Set
    End Property
    Private Sub frmShipmentValidationErrors_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'use ValidationSession.ToErrorCodes to convert the string
        If _ValidationErrors.Contains("!!") Then
            txtValidationErrors.Text = ResourcesHelper.GetErrorMessages([Lib].Services.ValidationSession.ToErrorCodes(_ValidationErrors))
        Else
            txtValidationErrors.Text = _ValidationErrors
        End If

    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
