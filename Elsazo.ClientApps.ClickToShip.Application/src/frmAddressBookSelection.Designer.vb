<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddressBookSelection
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddressBookSelection))
        Me.rcSelectAddress = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiOK = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSelectAddress = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpSelectAddress = New System.Windows.Forms.TableLayoutPanel()
        Me.gcSearchFor = New DevExpress.XtraEditors.GroupControl()
        Me.txtSearchCriteria = New System.Windows.Forms.TextBox()
        Me.grdResults = New DevExpress.XtraGrid.GridControl()
        Me.grdvResults = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAccountNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDepartmentName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTelephone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactPhone = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.rcSelectAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpSelectAddress.SuspendLayout()
        CType(Me.gcSearchFor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSearchFor.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcSelectAddress
        '
        resources.ApplyResources(Me.rcSelectAddress, "rcSelectAddress")
        Me.rcSelectAddress.ApplicationIcon = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.address_book_backup_32
        '
        '
        '
        Me.rcSelectAddress.ExpandCollapseItem.Id = 0
        Me.rcSelectAddress.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcSelectAddress.ExpandCollapseItem, Me.bbiOK, Me.bbiCancel})
        Me.rcSelectAddress.MaxItemId = 2
        Me.rcSelectAddress.Name = "rcSelectAddress"
        Me.rcSelectAddress.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcSelectAddress.ShowToolbarCustomizeItem = False
        Me.rcSelectAddress.StatusBar = Me.RibbonStatusBar
        Me.rcSelectAddress.Toolbar.ShowCustomizeItem = False
        '
        'bbiOK
        '
        resources.ApplyResources(Me.bbiOK, "bbiOK")
        Me.bbiOK.Id = 0
        Me.bbiOK.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Ok_Red
        Me.bbiOK.Name = "bbiOK"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSelectAddress})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgSelectAddress
        '
        Me.rpgSelectAddress.ItemLinks.Add(Me.bbiOK)
        Me.rpgSelectAddress.ItemLinks.Add(Me.bbiCancel)
        Me.rpgSelectAddress.Name = "rpgSelectAddress"
        Me.rpgSelectAddress.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgSelectAddress, "rpgSelectAddress")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcSelectAddress
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpSelectAddress)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpSelectAddress
        '
        resources.ApplyResources(Me.tlpSelectAddress, "tlpSelectAddress")
        Me.tlpSelectAddress.Controls.Add(Me.gcSearchFor, 0, 0)
        Me.tlpSelectAddress.Controls.Add(Me.grdResults, 0, 1)
        Me.tlpSelectAddress.Name = "tlpSelectAddress"
        '
        'gcSearchFor
        '
        Me.gcSearchFor.Controls.Add(Me.txtSearchCriteria)
        resources.ApplyResources(Me.gcSearchFor, "gcSearchFor")
        Me.gcSearchFor.Name = "gcSearchFor"
        '
        'txtSearchCriteria
        '
        resources.ApplyResources(Me.txtSearchCriteria, "txtSearchCriteria")
        Me.txtSearchCriteria.Name = "txtSearchCriteria"
        '
        'grdResults
        '
        resources.ApplyResources(Me.grdResults, "grdResults")
        Me.grdResults.EmbeddedNavigator.Margin = CType(resources.GetObject("grdResults.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdResults.MainView = Me.grdvResults
        Me.grdResults.Name = "grdResults"
        Me.grdResults.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvResults})
        '
        'grdvResults
        '
        Me.grdvResults.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReference, Me.colAccountNumber, Me.colCompanyName, Me.colDepartmentName, Me.colContactName, Me.colCountry, Me.colCity, Me.colTelephone, Me.colContactPhone})
        Me.grdvResults.GridControl = Me.grdResults
        Me.grdvResults.Name = "grdvResults"
        Me.grdvResults.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdvResults.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdvResults.OptionsBehavior.Editable = False
        Me.grdvResults.OptionsCustomization.AllowFilter = False
        Me.grdvResults.OptionsMenu.EnableColumnMenu = False
        Me.grdvResults.OptionsMenu.EnableFooterMenu = False
        Me.grdvResults.OptionsMenu.EnableGroupPanelMenu = False
        Me.grdvResults.OptionsView.ShowGroupPanel = False
        '
        'colReference
        '
        Me.colReference.FieldName = "Reference"
        Me.colReference.Name = "colReference"
        resources.ApplyResources(Me.colReference, "colReference")
        '
        'colAccountNumber
        '
        resources.ApplyResources(Me.colAccountNumber, "colAccountNumber")
        Me.colAccountNumber.FieldName = "AccountNumber"
        Me.colAccountNumber.Name = "colAccountNumber"
        '
        'colCompanyName
        '
        resources.ApplyResources(Me.colCompanyName, "colCompanyName")
        Me.colCompanyName.FieldName = "CompanyName"
        Me.colCompanyName.Name = "colCompanyName"
        '
        'colDepartmentName
        '
        resources.ApplyResources(Me.colDepartmentName, "colDepartmentName")
        Me.colDepartmentName.FieldName = "DepartmentName"
        Me.colDepartmentName.Name = "colDepartmentName"
        '
        'colContactName
        '
        resources.ApplyResources(Me.colContactName, "colContactName")
        Me.colContactName.FieldName = "ContactName"
        Me.colContactName.Name = "colContactName"
        '
        'colCountry
        '
        resources.ApplyResources(Me.colCountry, "colCountry")
        Me.colCountry.FieldName = "Country_Name"
        Me.colCountry.Name = "colCountry"
        '
        'colCity
        '
        Me.colCity.FieldName = "City"
        Me.colCity.Name = "colCity"
        resources.ApplyResources(Me.colCity, "colCity")
        '
        'colTelephone
        '
        Me.colTelephone.FieldName = "Telephone"
        Me.colTelephone.Name = "colTelephone"
        resources.ApplyResources(Me.colTelephone, "colTelephone")
        '
        'colContactPhone
        '
        Me.colContactPhone.FieldName = "ContactPhone"
        Me.colContactPhone.Name = "colContactPhone"
        resources.ApplyResources(Me.colContactPhone, "colContactPhone")
        '
        'frmAddressBookSelection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcSelectAddress)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddressBookSelection"
        Me.Ribbon = Me.rcSelectAddress
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcSelectAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpSelectAddress.ResumeLayout(False)
        CType(Me.gcSearchFor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSearchFor.ResumeLayout(False)
        Me.gcSearchFor.PerformLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcSelectAddress As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSelectAddress As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlpSelectAddress As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdResults As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvResults As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReference As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAccountNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDepartmentName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colContactName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCountry As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTelephone As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colContactPhone As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSearchFor As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtSearchCriteria As System.Windows.Forms.TextBox
End Class
