' Checks an imported DataTable against a list of field validation inputs on the base call dialog's
' background worker. The failures are gathered as ImportRecordError rows for the caller. Each
' input names a validator class that is created by reflection and run over the whole table.
' Failing results are flattened into one row per error code, and Errors and HasErrors are read
' after the run.
Imports System.ComponentModel

Public Class frmValidateImportedRecordsCallDialog
    Inherits frmBaseCallDialog

    'Inputs
    Private _DataTable As DataTable = Nothing
    Private _ImportFieldValidationInputs As List(Of [Lib].BusinessEntities.ImportFieldValidationInput) = Nothing
    'Outputs
    Private _Errors As List(Of PresentationEntities.ImportRecordError) = Nothing
    Public ReadOnly Property Errors() As List(Of PresentationEntities.ImportRecordError)
        Get
            Return _Errors
        End Get
    End Property
    Public ReadOnly Property HasErrors() As Boolean
        Get
            ' Returns False both before any run and when validation found nothing, because _Errors
            ' starts as an empty list.
            Return _Errors IsNot Nothing AndAlso _Errors.Count > 0
        End Get
    End Property

    Public Sub New(ByVal ParentForm As System.Windows.Forms.Form, ByVal DataTable As DataTable, ByVal ImportFieldValidationInputs As List(Of [Lib].BusinessEntities.ImportFieldValidationInput))
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _DataTable = DataTable
        _ImportFieldValidationInputs = ImportFieldValidationInputs

        _Errors = New List(Of PresentationEntities.ImportRecordError)


    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            Dim ImportFieldValidationResults As New List(Of [Lib].BusinessEntities.ImportFieldValidationResult)
            For Each ImportFieldValidationInput In _ImportFieldValidationInputs
                ' ImportPluginsHelper turns the class name into a Type and Activator builds an
                ' instance. If there is no type, no parameterless constructor, or the type is not
                ' an IImportFieldValidator, an exception is thrown and the catch returns it in
                ' e.Result.
                Dim ImportFieldValidator As [Lib].IImportFieldValidator = Activator.CreateInstance(Elsazo.ClientApps.ClickToShip.Application.ImportPluginsHelper.GetTypeFromString(ImportFieldValidationInput.ValidatorClassName))

                ImportFieldValidationResults.Add(ImportFieldValidator.Validate(ImportFieldValidationInput, _DataTable))
            Next

            ' A Result of False marks a failed field. Successful results are dropped here.
            Dim Errors = ImportFieldValidationResults.FindAll(Function(o) o.Result = False)
            If Errors IsNot Nothing AndAlso Errors.Count > 0 Then
                For Each ValidationError In Errors
                    For Each ErrorCode In ValidationError.ErrorCodes
                        ' Adds one row per error code. A failing field with codes X and Y gives
                        ' two rows with the same FieldName, and a failure with no codes adds none.
                        _Errors.Add(New PresentationEntities.ImportRecordError() With {.FieldName = ValidationError.FieldName, .ErrorMessage = ResourcesHelper.GetErrorMessage(ErrorCode)})
                    Next
                Next
            End If

            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

        'Do NOT worry about UI of PROGRESSBAR

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub

End Class
