' Shows the import record errors in a grid, grouped by field name. The caller must assign Errors
' before the form loads, because Load binds the list to the grid once.
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities

Public Class frmImportRecordsErrorMessages

#Region " Variables miembro "

    Private _Errors As List(Of ImportRecordError) = Nothing

#End Region

#Region " Propiedades de escritura "

    Public WriteOnly Property Errors() As List(Of ImportRecordError)
        Set(ByVal value As List(Of ImportRecordError))
            _Errors = value
        End Set
    End Property

#End Region

#Region " Métodos de los eventos de los controles "

    Private Sub frmImportRecordsErrorMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.grdErrors.DataSource = Me._Errors
        Me.grdErrors.RefreshDataSource()

        ' Runs after binding and refresh, so the rows are grouped by each error's FieldName value.
        Me.grdvErrors.Columns("FieldName").Group()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK and Cancel both just close the form; neither sets a DialogResult in code.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

#End Region
End Class
