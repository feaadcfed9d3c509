' A dialog for creating or editing an export template: its name, target file path, Excel or CSV
' format, a serial row number flag, and an ordered subset of the field definitions for one export
' type. The caller sets ExportType and ExportTemplateID before showing the form, and an ID of 0
' means a new template. On load, an existing template is fetched and bound, and the field
' definitions are turned into grid rows with names taken from resource files. Fields already used
' by the template are ticked, and their saved order is kept. The ticked grid rows and the ordered
' field list are reconciled by RefreshOrderedExportFieldsList before the ordering dialog opens and
' before btnOK_Click validates and saves through ExportService.
Imports DevExpress.XtraEditors
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework
Imports System.IO
Imports System.Resources
Imports Z.ExtensionMethods

Public Class frmExportTemplateSetup

#Region " Variables "

    Dim _ExportType As ExportTypeEnum
    Dim _ExportTemplateID As Integer = 0
    ''' <summary>
    ''' Grid rows, one per field definition of the current export type; their Selected flags drive
    ''' validation, ordering and saving.
    ''' </summary>
    Dim _ExportFields As List(Of ExportFieldDefinitionRecordView) = Nothing
    ''' <summary>
    ''' Loaded only when editing; for a new template it is created in btnOK_Click just before
    ''' saving.
    ''' </summary>
    Dim _FullExportTemplate As FullExportTemplateRecord = Nothing
    ''' <summary>
    ''' Selected fields in export order, kept in step with the Selected flags by
    ''' RefreshOrderedExportFieldsList.
    ''' </summary>
    Dim _OrderedExportFields As List(Of OrderedExportFieldRecordView) = Nothing

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Must be set before the form loads, because LoadExportFieldDefinitions filters definitions by
    ''' it.
    ''' </summary>
    Public WriteOnly Property ExportType As ExportTypeEnum
        Set(value As ExportTypeEnum)
            _ExportType = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads; any nonzero value makes Load fetch that template and tick
    ''' its fields.
    ''' </summary>
    Public WriteOnly Property ExportTemplateID As Integer
        Set(value As Integer)
            _ExportTemplateID = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Restricts the search to definitions whose ExportTypeID equals the current export type.
    ''' </summary>
    Private Function LoadExportFieldDefinitions() As List(Of ExportFieldDefinitionRecord)
        Dim _SearchOptions As New SearchOptions()
        _SearchOptions.FilterOptions.Add(New FilterByOptions("ExportTypeID", FilterByOptions.FilterOperatorOptions.EqualsTo, CInt(_ExportType)))
        Return ExportService.SearchExportFieldDefinitions(_SearchOptions)
    End Function

    ''' <summary>
    ''' LoadExportFields reads Details from this record afterwards, so Load must call this first.
    ''' </summary>
    Private Sub LoadFullExportTemplate()
        _FullExportTemplate = ExportService.GetFullExportTemplate(_ExportTemplateID)
    End Sub

    Private Sub BindTemplate()
        txtTemplateName.Text = _FullExportTemplate.Template.Name
        txtFileLocation.Text = _FullExportTemplate.Template.FileFullPath
        chkIncludeSerialRowNumber.Checked = _FullExportTemplate.Template.IncludeSerialRowNumber

        ' ExportOption values other than Excel and CSV leave the Excel default that Load set
        ' earlier.
        Select Case _FullExportTemplate.Template.ExportOption
            Case ExportOption.Excel
                rbExportAsExcel.Checked = True
            Case ExportOption.CSV
                rbExportAsCSV.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Resource keys are numbers written as strings: the category comes from FieldCategoryID, while
    ''' the display name and header come from the field ID. For example, field 7 in category 2 is
    ''' looked up as "2" and "7".
    ''' </summary>
    Private Sub LoadExportFields()
        Dim rmCategories As New ResourceManager("Elsazo.ClientApps.ClickToShip.Application.FieldCategories", GetType(My.Resources.FieldCategories).Assembly)
        Dim rmDisplayNames As New ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ExportFieldsDisplayNames", GetType(My.Resources.ExportFieldsDisplayNames).Assembly)
        Dim rmHeaderText As New ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ExportFieldsHeaders", GetType(My.Resources.ExportFieldsHeaders).Assembly)

        ' Rows are sorted by category, then display name, so the grouped grid reads
        ' alphabetically; every row starts unticked.
        _ExportFields = LoadExportFieldDefinitions().ConvertAll(Function(o) New ExportFieldDefinitionRecordView() With {
                                                                    .Category = rmCategories.GetString(CStr(o.FieldCategoryID)),
                                                                    .DisplayName = rmDisplayNames.GetString(CStr(o.ID)),
                                                                    .ExportTypeID = o.ExportTypeID,
                                                                    .FieldCategoryID = o.FieldCategoryID,
                                                                    .FieldName = o.FieldName,
                                                                    .HeaderText = rmHeaderText.GetString(CStr(o.ID)),
                                                                    .ID = o.ID,
                                                                    .Selected = False
                                                                }).OrderBy(Function(_ExportField) _ExportField.Category).ThenBy(Function(_ExportField) _ExportField.DisplayName).Select(Function(_ExportField) _ExportField).ToList()

        ' When editing, a field is ticked if the template has a detail with a matching
        ' ExportFieldDefinitionID; details for definitions outside this export type are dropped.
        If _ExportTemplateID <> 0 Then
            _OrderedExportFields = New List(Of OrderedExportFieldRecordView)

            For Each _ExportField In _ExportFields
                Dim _ExportTemplateDetail = _FullExportTemplate.Details.Find(Function(o) o.ExportFieldDefinitionID = _ExportField.ID)

                If _ExportTemplateDetail IsNot Nothing Then
                    _ExportField.Selected = True

                    _OrderedExportFields.Add(New OrderedExportFieldRecordView() With {
                                                     .Category = _ExportField.Category,
                                                     .DisplayName = _ExportField.DisplayName,
                                                     .ID = _ExportField.ID,
                                                     .Order = _ExportTemplateDetail.FieldOrder
                                                 })
                End If
            Next

            ' Sorts by the saved FieldOrder without renumbering, so saved orders 2, 5, 9 stay that
            ' way until RefreshOrderedExportFieldsList renumbers them 1, 2, 3.
            _OrderedExportFields = _OrderedExportFields.OrderBy(Function(o) o.Order).ToList()
        End If
    End Sub

    Private Sub BindExportFields()
        ' The grid binds straight to _ExportFields, so ticks made in the grid are the Selected
        ' flags the other handlers test.
        grdDetails.DataSource = _ExportFields
        grdvDetails.Columns("Category").Group()
        grdDetails.RefreshDataSource()
        grdvDetails.ExpandAllGroups()
    End Sub

    ''' <summary>
    ''' Excel is set as the default before BindTemplate so a saved CSV option can override it. When
    ''' BindTemplate ticks CSV after filling the path, rbExportAsCSV_CheckedChanged rewrites the
    ''' path's extension to .csv.
    ''' </summary>
    Private Sub frmExportTemplates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rbExportAsExcel.Checked = True

        If _ExportTemplateID <> 0 Then
            LoadFullExportTemplate()
            BindTemplate()
        End If

        LoadExportFields()
        BindExportFields()
        ValidationProvider1.AddHandlers()
    End Sub

    ''' <summary>
    ''' The file dialog's extension and filter follow the format radio button that is currently
    ''' checked.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        If rbExportAsExcel.Checked Then
            svdExportTemplate.DefaultExt = ".xlsx"
            svdExportTemplate.Filter = "Excel Files|*.xlsx"
            svdExportTemplate.InitialDirectory = "C:\"
        ElseIf rbExportAsCSV.Checked Then
            svdExportTemplate.DefaultExt = ".csv"
            svdExportTemplate.Filter = "CSV Files|*.csv"
            svdExportTemplate.InitialDirectory = "C:\"
        End If

        If svdExportTemplate.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtFileLocation.Text = svdExportTemplate.FileName
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order: control validation, duplicate name, folder exists, file writable,
    ''' at least one field ticked. The first failure shows an error and leaves the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Earlier errors are cleared first, so only the current failure is shown.
        If Me.ValidateChildren Then
            ValidationProvider1.SetError(txtTemplateName, String.Empty)
            ValidationProvider1.SetError(txtFileLocation, String.Empty)
            ValidationProvider1.SetError(grdDetails, String.Empty)

            If ExportService.ExportTemplateExists(_ExportTemplateID, txtTemplateName.Text.Trim(), _ExportType) Then
                ValidationProvider1.SetError(txtTemplateName, ResourcesHelper.ExportTemplateExistsMessage)
                Exit Sub
            Else
                ' Only the parent folder must exist; the file itself may not exist yet.
                Dim _FileInfo As New FileInfo(txtFileLocation.Text.Trim())

                If Not _FileInfo.Directory.Exists Then
                    ValidationProvider1.SetError(txtFileLocation, ResourcesHelper.FileLocationNotFoundMessage)
                    Exit Sub
                ElseIf Not ExportService.CanWriteToFile(txtFileLocation.Text.Trim()) Then
                    ValidationProvider1.SetError(txtFileLocation, String.Format(ResourcesHelper.CTSNoWritePermissionMessage, txtFileLocation.Text.Trim()))
                    Exit Sub
                ElseIf Not _ExportFields.Exists(Function(o) o.Selected) Then
                    ValidationProvider1.SetError(grdDetails, ResourcesHelper.AtLeastOneExportFieldToSelectMessage)
                    Exit Sub
                Else
                    ' Brings the ordered list in line with the current ticks, including any made
                    ' after the last ordering dialog.
                    RefreshOrderedExportFieldsList()

                    ' A new template gets a fresh record and CreatedOn; an edit reuses the loaded
                    ' record, so its ID and other loaded values carry over.
                    If _ExportTemplateID = 0 Then
                        _FullExportTemplate = New FullExportTemplateRecord()
                        _FullExportTemplate.Template = New ExportTemplateRecord()
                        _FullExportTemplate.Template.CreatedOn = Date.Now
                    End If

                    _FullExportTemplate.Template.ExportTypeID = _ExportType
                    _FullExportTemplate.Template.FileFullPath = txtFileLocation.Text.Trim()
                    _FullExportTemplate.Template.Name = txtTemplateName.Text.Trim()
                    _FullExportTemplate.Template.IncludeSerialRowNumber = chkIncludeSerialRowNumber.Checked

                    If rbExportAsExcel.Checked Then
                        _FullExportTemplate.Template.ExportOption = ExportOption.Excel
                    ElseIf rbExportAsCSV.Checked Then
                        _FullExportTemplate.Template.ExportOption = ExportOption.CSV
                    End If

                    ' The details are rebuilt in full from the ordered list, each with ID 0 and
                    ' FieldOrder taken from the list.
                    _FullExportTemplate.Details = _OrderedExportFields.ConvertAll(Function(o) New ExportTemplateDetailRecord() With {
                                                                                      .ExportFieldDefinitionID = o.ID,
                                                                                      .ExportTemplateID = _FullExportTemplate.Template.ID,
                                                                                      .ID = 0,
                                                                                      .FieldOrder = o.Order
                                                                                  })

                    ExportService.SaveFullExportTemplate(_FullExportTemplate)
                    ' Setting DialogResult closes the modal form and returns OK to the caller.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps existing entries in their current order and appends newly ticked fields in grid order
    ''' (category, then name). It removes unticked fields and then numbers the list 1..n. Example:
    ''' ordered [A=1, B=2, C=3] with A, C, D ticked adds D=4, removes B, then renumbers to A=1, C=2,
    ''' D=3.
    ''' </summary>
    Private Sub RefreshOrderedExportFieldsList()
        Dim _SelectedExportFields As List(Of ExportFieldDefinitionRecordView) = _ExportFields.FindAll(Function(o) o.Selected)

        If _OrderedExportFields Is Nothing Then
            _OrderedExportFields = New List(Of OrderedExportFieldRecordView)
        End If

        Dim _SelectedExportFieldIDS As List(Of Integer) = _SelectedExportFields.Select(Function(o) o.ID).ToList()
        Dim _OrderedExportFieldIDS As List(Of Integer) = _OrderedExportFields.Select(Function(o) o.ID).ToList()
        Dim _ToAdd As List(Of Integer) = _SelectedExportFieldIDS.Except(_OrderedExportFieldIDS).ToList()
        Dim _ToRemove As List(Of Integer) = _OrderedExportFieldIDS.Except(_SelectedExportFieldIDS).ToList()
        ' New fields are numbered after the current entries; any gaps left by removals are closed
        ' when the list is renumbered below.
        Dim _Order As Integer = _OrderedExportFields.Count + 1

        For Each _ExportFieldID In _ToAdd
            Dim _ExportField As ExportFieldDefinitionRecordView = _ExportFields.Find(Function(o) o.ID = _ExportFieldID)

            _OrderedExportFields.Add(New OrderedExportFieldRecordView() With {
                                     .Category = _ExportField.Category,
                                     .DisplayName = _ExportField.DisplayName,
                                     .ID = _ExportField.ID,
                                     .Order = _Order
                                 })
            _Order += 1
        Next

        For Each _ExportFieldID In _ToRemove
            _OrderedExportFields.RemoveWhere(Function(o) o.ID = _ExportFieldID)
        Next

        ' The list is renumbered by position, so its current order is taken as the export order.
        Dim _CurrentOrder As Integer = 1

        _OrderedExportFields.ForEach(Sub(o)
                                         o.Order = _CurrentOrder
                                         _CurrentOrder += 1
                                     End Sub)

        ' After renumbering, the list is already in Order sequence, so this sort only creates a
        ' new list in the same order.
        _OrderedExportFields = _OrderedExportFields.OrderBy(Function(o) o.Order).ToList()

    End Sub

    ''' <summary>
    ''' Does nothing unless at least one field is ticked; the new order is kept only if the ordering
    ''' dialog returns OK.
    ''' </summary>
    Private Sub btnOrderColumns_Click(sender As Object, e As EventArgs) Handles btnOrderColumns.Click
        If _ExportFields.Exists(Function(o) o.Selected) Then
            RefreshOrderedExportFieldsList()

            Using _frm As New frmExportTemplateSetupOrderColumns()
                _frm.FieldsToOrder = _OrderedExportFields

                If _frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    _OrderedExportFields = _frm.FieldsToOrder
                End If
            End Using
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' When Excel is chosen, an existing path keeps its folder and base name but its extension
    ''' changes, e.g. "D:\out\orders.csv" becomes "D:\out\orders.xlsx".
    ''' </summary>
    Private Sub rbExportAsExcel_CheckedChanged(sender As Object, e As EventArgs) Handles rbExportAsExcel.CheckedChanged
        If rbExportAsExcel.Checked Then
            If Not String.IsNullOrEmpty(txtFileLocation.Text) Then
                Dim _FileInfo As New FileInfo(txtFileLocation.Text.Trim())
                txtFileLocation.Text = IO.Path.Combine(_FileInfo.GetDirectoryFullName(), _FileInfo.GetFileNameWithoutExtension() & ".xlsx")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the Excel handler and switches the path's extension to .csv.
    ''' </summary>
    Private Sub rbExportAsCSV_CheckedChanged(sender As Object, e As EventArgs) Handles rbExportAsCSV.CheckedChanged
        If rbExportAsCSV.Checked Then
            If Not String.IsNullOrEmpty(txtFileLocation.Text) Then
                Dim _FileInfo As New FileInfo(txtFileLocation.Text.Trim())
                txtFileLocation.Text = IO.Path.Combine(_FileInfo.GetDirectoryFullName(), _FileInfo.GetFileNameWithoutExtension() & ".csv")
            End If
        End If
    End Sub

#End Region

End Class
