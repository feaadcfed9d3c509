' Exports the records selected by ID using a stored export template, with column headers
' translated into the selected language. DoWork loads the full template and looks up a header text
' for each template detail in the ExportFieldsHeaders resources. It then passes the IDs, the
' template and the headers to ExportService, and any exception ends up in e.Result.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmExportDataCallDialog
    Inherits frmBaseCallDialog

#Region "Declarations"

    Dim _IDs As List(Of Integer) = Nothing
    Dim _ExportTemplateID As Integer = 0

#End Region

#Region "Constructor"

    Public Sub New(ParentForm As System.Windows.Forms.Form, IDs As List(Of Integer), ExportTemplateID As Integer)
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _IDs = IDs
        _ExportTemplateID = ExportTemplateID

    End Sub
#End Region

#Region "Backgroundworker Events"

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        MyBase.backgroundWorker_DoWork(sender, e)

        Try

            Dim exportTemplate As FullExportTemplateRecord = ExportService.GetFullExportTemplate(_ExportTemplateID)

            ' Header texts are keyed by the export field definition ID as a string, so ID 12 is
            ' looked up under the key "12".
            Dim resMan As New ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ExportFieldsHeaders",
                                               GetType(My.Resources.ExportFieldsHeaders).Assembly)

            ' Each tuple pairs a field definition ID with its header text, in the same order as
            ' the template's details.
            Dim headers As New List(Of Tuple(Of Integer, String))

            For Each detail As ExportTemplateDetailRecord In exportTemplate.Details
                ' GetString looks up the key in the culture built from SelectedLanguage.Code and
                ' falls back through parent cultures to the neutral resources. If the key exists
                ' nowhere, it returns Nothing, which is then added as the header text.
                headers.Add(New Tuple(Of Integer, String)(detail.ExportFieldDefinitionID,
                                                               resMan.GetString(CStr(detail.ExportFieldDefinitionID),
                                                                                New CultureInfo(SelectedLanguage.Code))))
            Next

            ExportService.ExportData(_IDs, exportTemplate, headers)

            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub
#End Region

End Class
