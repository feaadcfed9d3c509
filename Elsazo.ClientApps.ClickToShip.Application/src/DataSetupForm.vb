''' <summary>
''' Asks for the folder of a database backup or restore (frmMain's Backup and Restore): the folder
''' typed or browsed to stays in txtServer, and DialogResult is OK or Cancel.
''' </summary>
Public Class DataSetupForm
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents txtServer As New TextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents btnBrowse As New Button With {.Text = "...", .AutoSize = True}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim Layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 3, .RowCount = 2, .Padding = New Padding(8)}
        Layout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        Layout.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        Layout.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        Layout.Controls.Add(txtServer, 0, 0)
        Layout.SetColumnSpan(txtServer, 2)
        Layout.Controls.Add(btnBrowse, 2, 0)
        Layout.Controls.Add(btnOK, 1, 1)
        Layout.Controls.Add(btnCancel, 2, 1)
        Controls.Add(Layout)
        Text = "Database folder"
        ClientSize = New Size(420, 80)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Shows the form until OK or Cancel; the caller reads DialogResult and txtServer.Text.
    ''' </summary>
    Public Sub SetupDatabase()
        ShowDialog()
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using Dialog As New FolderBrowserDialog With {.SelectedPath = txtServer.Text}
            If Dialog.ShowDialog(Me) = DialogResult.OK Then txtServer.Text = Dialog.SelectedPath
        End Using
    End Sub

End Class
