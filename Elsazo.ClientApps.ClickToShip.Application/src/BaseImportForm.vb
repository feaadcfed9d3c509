' Declares the controls and private state for a form that gathers import settings across wizard
' pages, including file delimiter and qualifier fields, server and data-source pickers, table and
' condition lists, a summary grid and a template-saving group. The state fields hold the loaded
' import data, the available and selected plugins, saved templates, source field mappings, field
' definitions and waybill records. Dispose releases the designer component container before
' handing off to the base form.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Enum
Imports Elsazo.Lib.Framework.BusinessEntities


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BaseImportForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblEscapeChar As System.Windows.Forms.Label
    Friend WithEvents txtQualifier As System.Windows.Forms.TextBox
    Friend WithEvents lblValueQualifier As System.Windows.Forms.Label
    ''' <summary>
    ''' The delimiter and qualifier text boxes describe how values in a delimited file are split and
    ''' enclosed; the file path sits beside a browse button.
    ''' </summary>
    Friend WithEvents txtDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents lblValueDelimiter As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents lblDataSources As System.Windows.Forms.Label
    ''' <summary>
    ''' The summary page shows settings as name and value columns, with a combo box repository item
    ''' available as a cell editor.
    ''' </summary>
    Friend WithEvents wpSummary As DevExpress.XtraWizard.WizardPage
    Friend WithEvents grdSummary As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvSummary As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents repComboSave As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents colSettingName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSettingValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lstConditions As System.Windows.Forms.ListBox
    Friend WithEvents cmbDataSources As Controls.ComboBoxExtended
    Friend WithEvents lstDataSources As Controls.ListBoxExtended
    Friend WithEvents lstTables As Controls.ListBoxExtended
    Friend WithEvents tlpSummary As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The template group pairs a checkbox with a name box, and the context menu offers deletion of
    ''' a template.
    ''' </summary>
    Friend WithEvents gcSaveTemplate As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtTemplateName As System.Windows.Forms.TextBox
    Friend WithEvents chkbTemplate As System.Windows.Forms.CheckBox
    Friend WithEvents cmTemplates As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmTemplatesDelete As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each layout panel groups the properties for one kind of source or for template saving.
    ''' </summary>
    Friend WithEvents tlpFileProperties As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpServerProperties As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpODBCProperties As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpSaveTemplate As System.Windows.Forms.TableLayoutPanel

    ''' <summary>
    ''' None of these fields is initialized here, so each stays Nothing until assigned.
    ''' </summary>
    Private _ImportDataTable As DataTable
    Private _ImportPlugin As IImportPlugin
    Private _Templates As List(Of TemplateRecord)
    Private _Plugins As List(Of ImportPlugin)
    Private _SelectedPlugin As ImportPlugin
    ''' <summary>
    ''' Source fields map one string to another, so each key can appear only once.
    ''' </summary>
    Private _SourceFields As Dictionary(Of String, String)
    Private _ImportFieldDefinitionsExtended As List(Of ImportFieldDefinitionExtendedRecord)
    Private _ImportFieldDefinitions As List(Of ImportFieldDefinitionRecord)
    Private _Waybills As List(Of WaybillRecord)

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block lets the base form dispose even when releasing the components throws.
        Try
            ' Components are released only on an explicit dispose, and the null check covers a
            ' container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
