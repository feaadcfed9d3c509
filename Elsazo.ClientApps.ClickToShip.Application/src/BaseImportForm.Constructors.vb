#Region " Imports "

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Application.Controls
Imports Elsazo.ClientApps.Lib.Framework


#End Region

Partial Public Class BaseImportForm
    Inherits System.Windows.Forms.Form

    Private _ImportType As Integer = 0
    Private _ScanToPrint As Boolean = False
    Private _FullTemplateRecord As New FullTemplateRecord
    ''' <summary>
    ''' Stays False until the constructor has finished binding lists and adding handlers, marking
    ''' that setup is complete.
    ''' </summary>
    Private _LoadingDone As Boolean = False
    Dim _ImportSummaryFields As New List(Of ImportSummary)

    Private _ValidationInformation As New Dictionary(Of String, String)
    Friend WriteOnly Property Waybills() As List(Of WaybillRecord)
        Set(ByVal value As List(Of WaybillRecord))
            _Waybills = value
        End Set
    End Property

    Private _ShowMessageToClearRelatedFields As Boolean = False
    Private _ShowMessageToRequestRelatedFields As Boolean = False

#Region " Constructor "

    ''' <summary>
    ''' This constructor only builds the controls; no plugins, templates or lookup lists are bound,
    ''' and _ImportType stays 0.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' ImportType selects which plugins and templates are loaded; ScanToPrint also filters
    ''' templates and removes the final page.
    ''' </summary>
    Public Sub New(ByVal ImportType As Integer, Optional ByVal ScanToPrint As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Change import type
        _ImportType = ImportType

        'set scan to print
        _ScanToPrint = ScanToPrint

        'Add any initialization after the InitializeComponent() call.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(Me.GetType())


        'Assign headings to labels
        lblWelcomeNote.Text = resources.GetString("WelcomeNote")
        wzImport.Text = resources.GetString("WizardTitle")

        'Set the plugin data source
        _Plugins = ImportingService.GetImportPlugins(_ImportType)

        ' The display and value members name the Name and ID properties of ImportPlugin.
        lstDataSources.DataSource = _Plugins
        lstDataSources.DisplayMember = "Name"
        lstDataSources.ValueMember = "ID"
        ' Binding selects the first item by default; resetting to -1 leaves no plugin chosen until
        ' the user picks one.
        lstDataSources.SelectedIndex = -1


        'Load templates
        LoadTemplates()

        'Bind templates
        BindTemplates()

        'Load other lookup lists
        repCountryList.DataSource = LookupListsService.GetAllCountryRecords(Nothing)

        repCurrencyList.DataSource = Elsazo.ClientApps.ClickToShip.Lib.Services.LookupListsService.GetAllCurrencyRecords("ID")

        repWeightUnit.DataSource = Elsazo.ClientApps.ClickToShip.Lib.Services.LookupListsService.GetAllWeightUnitRecords()

        repAccounts.DataSource = AccountService.GetAllAccountRecords(Nothing)
        repExporterType.DataSource = Elsazo.ClientApps.ClickToShip.Lib.Services.LookupListsService.GetExporterTypeValues()

        ' The tab control is hidden because its groups are shown on the wizard page instead.
        tcProperties.Visible = False

        ' The file, server and data source groups are moved from the hidden tab control onto the
        ' delimiters page. Each BringToFront puts that group above the ones before it, so the data
        ' source group ends up on top.
        gcFileProperties.Parent = wpDelimiters
        gcFileProperties.BringToFront()


        gcServerProperties.Parent = wpDelimiters
        gcServerProperties.BringToFront()

        gcDataSourceProperties.Parent = wpDelimiters
        gcDataSourceProperties.BringToFront()
        _ScanToPrint = ScanToPrint

        If _ScanToPrint = True Then
            ' Scan-to-print imports skip the completion page, so the wizard ends before wpFinal.
            wzImport.Pages.Remove(wpFinal)
        End If

        ' Add event handler for fields
        ValidationProvider1.AddHandlers()

        'end loading
        _LoadingDone = True

    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' The window's close box ends the modal wizard with Cancel through its closing events,
    ''' validating no page, as on .NET; Mono's close validated every page, and grdColumns_Validating
    ''' cast the grid's designer BindingSource before the mapping page had set its list.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_CLOSE As Integer = &H10
        If m.Msg <> WM_CLOSE OrElse Not Modal Then
            MyBase.WndProc(m)
        ElseIf DialogResult = DialogResult.None Then
            DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub LoadTemplates()

        ' Templates are filtered by import type and scan-to-print flag, so both fields must be set
        ' before this runs.
        _Templates = ImportingService.GetTemplates(_ImportType, _ScanToPrint)

    End Sub

    Private Sub BindTemplates()
        lstTemplates.DataSource = _Templates
        lstTemplates.DisplayMember = "Name"
        lstTemplates.ValueMember = "ID"
        ' As with the plugin list, no template is preselected after binding.
        lstTemplates.SelectedIndex = -1
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        With OpenFileDialog1
            .Multiselect = False
            ' Cleared so an earlier choice is not prefilled in the dialog.
            .FileName = String.Empty
            ' The filter is read late-bound from the selected plugin, so a data source must be
            ' selected before browsing.
            .Filter = lstDataSources.SelectedItem.FileFilter
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The path changes only on OK; cancelling keeps the previous path.
                txtFilePath.Text = .FileName
            End If
        End With
    End Sub

#End Region

End Class
