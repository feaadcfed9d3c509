''' <summary>
''' Dialog that collects a path: OK stores the trimmed text in Path only when child-control
''' validation passes, then closes with DialogResult.OK. Callers should read Path only on that
''' result, because Cancel closes without setting it.
''' </summary>
Public Class frmDatabasesCreator

#Region " Variables miembro "

    Private _Path As String = String.Empty

#End Region

#Region " Propiedades "

    Public ReadOnly Property Path() As String
        Get
            Return _Path
        End Get
    End Property

#End Region

#Region " Métodos de los eventos de los controles "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' If any child control fails validation, the dialog stays open and Path keeps its previous
        ' value.
        If Me.ValidateChildren Then

            _Path = Me.txtPath.Text.Trim

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub frmDBsCreator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txtPath.Text = String.Empty

        ValidationProvider1.AddHandlers()

    End Sub

#End Region
End Class
