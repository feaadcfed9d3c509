#Region " Imports statements "

Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Utilities

#End Region

''' <summary>
''' Subclasses <see cref="BaseImportForm"/> for the purpose of importing waybill records.
''' </summary>
Partial Public Class WaybillsImportForm
    Inherits BaseImportForm

    Public Sub New()
        MyBase.New(1, False)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Subclasses need to implement this method to import the data from the data table to the application database.
    ''' </summary>
    ''' <param name="DataTable">A data table containing the data to be imported.</param>
    ''' <param name="ImportFieldDefinitionExtendedRecords">Contains the import field definitions as specified by the user, well as the value to use as the default (or constant) value for a field.</param>
    ''' <param name="BatchName">Identifies the batch for the imported records</param>
    ''' <param name="ImportResultRecords">OUTPUT parameter: The method should return the data regarding the outcome of the process of importing the records.</param>
    ''' <returns>Returns FALSE (zero) if there is no error; otherwise, it returns TRUE.</returns>
    Protected Overrides Function DoImport(ByVal DataTable As DataTable, ByVal ImportFieldDefinitionExtendedRecords As List(Of ImportFieldDefinitionExtendedRecord), ByVal BatchName As String, ByRef ImportResultRecords As List(Of ImportResultRecord)) As Boolean
        ' res stays True when validation errors stop the import. In that case ImportResultRecords
        ' is left as passed in.
        Dim res As Boolean = True
        Dim errors As List(Of ImportRecordError) = Nothing
        Dim hasErrors As Boolean = False

        ' find all field def for data validation
        Dim validationFieldDefinitions As List(Of ImportFieldDefinitionExtendedRecord) = _
            ImportFieldDefinitionExtendedRecords.FindAll(Function(o As ImportFieldDefinitionExtendedRecord) o.PerformValidationLogicBeforeImporting)
        ' When no field is marked for validation, no validation dialog is shown and the import
        ' runs directly.
        If Not validationFieldDefinitions Is Nothing AndAlso validationFieldDefinitions.Count > 0 Then
            ' create the input parameters
            Dim inputParameters As List(Of ImportFieldValidationInput) = _
                validationFieldDefinitions.ConvertAll(Function(o As ImportFieldDefinitionExtendedRecord) New ImportFieldValidationInput(o.DisplayName, o.SrcFldName, o.UserSuppliedValue, o.ValidatorClassName))
            ' call the import validation dialog
            Using frm As New frmValidateImportedRecordsCallDialog(Me, DataTable, inputParameters)
                ' If Execute returns False, hasErrors stays False and errors stays Nothing, so the
                ' import still runs.
                If frm.Execute(True, False) Then
                    hasErrors = frm.HasErrors
                    errors = frm.Errors
                End If
            End Using
        End If

        ' Only errors reported by the validation dialog block the import. The user sees them and
        ' nothing is imported.
        If hasErrors Then
            ' display validation errors dialog
            Using _frm As New frmImportRecordsErrorMessages()
                _frm.Errors = errors
                _frm.ShowDialog(Me)
            End Using
        Else
            ' proceed with the import
            Using frm As New frmImportWaybillsProgress(Me, DataTable, ImportFieldDefinitionExtendedRecords, BatchName)
                res = frm.Execute(True)
                ' The results are read inside the Using block, before the dialog is disposed. They
                ' are copied even when Execute returns False.
                ImportResultRecords = frm.ImportResultRecords
                If res Then
                    ' The created waybills are kept only when the progress dialog reports True.
                    Me.Waybills = frm.Waybills
                End If
            End Using
        End If
        Return res
    End Function

End Class
