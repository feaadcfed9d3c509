' Runs the main ribbon window's navigation, home page, address book page and several shipment,
' pickup and tracking actions. Ribbon page changes are mapped to one of six content panels, and
' ShowPanel hides all six before showing the chosen one. Most actions open a modal dialog, wait
' for it to close and then re-read shared state. _Settings is reloaded from the settings service
' after the defaults dialogs, and grids or status labels are refilled after imports, ship-to runs
' and address book edits. Many buttons, menu items and links first switch the ribbon page, which
' shows the matching panel through the page-changed handler, and then run the shared action.
Imports System.IO
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib


Partial Public Class frmMain
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " 1 - Helper Methods "

  ''' <summary>
  ''' Disables a fixed set of ribbon, menu, button and quick-access commands so they cannot be
  ''' started while offline.
  ''' </summary>
  Private Sub ApplyOfflineSettings()
    Me.bbiHomeQuickTour.Enabled = False
    Me.bbiHomeWhatsNew.Enabled = False
    Me.bbiHomeSOS.Enabled = False
    Me.bbiHomeRateCalculator.Enabled = False
    Me.btnTrackShipments.Enabled = False
    Me.bbiQuotations.Enabled = False

    ' These two quick links are not disabled; their click handlers are detached instead. The links
    ' stay visible, but clicking them runs nothing.
    RemoveHandler lnkQuickLinksNewPickup.LinkClicked, AddressOf lnkQuickLinksNewPickup_LinkClicked
    RemoveHandler lnkQuickLinksIssueEndOfDayManifest.LinkClicked, AddressOf lnkQuickLinksIssueEndOfDayManifest_LinkClicked

    Me.bbiAppMenuNewPickup.Enabled = False
    Me.bbiQuickAccessNewPickup.Enabled = False
    Me.bbiQuickAccessEndOfDayManifest.Enabled = False
    Me.bbiAddressBookBackup.Enabled = False
    Me.bbiAddressBookRestore.Enabled = False
    Me.bbiShipmentEntryPriceShipment.Enabled = False
    Me.bbiShipmentEntryCalculateRate.Enabled = False
    Me.bbiShipmentEntryManifest.Enabled = False
    Me.bbiShipmentLogTrack.Enabled = False
    Me.bbiTrackingStart.Enabled = False
    Me.bbiPickupsCreate.Enabled = False
    Me.bbiPickupsCancel.Enabled = False
    Me.bbiSettingsConnections.Enabled = False
  End Sub

  ''' <summary>
  ''' The selected ribbon page's Name picks the panel, and the Home and Settings pages share the
  ''' home panel. A page not listed here leaves the current panel showing.
  ''' </summary>
  Private Sub rcMain_SelectedPageChanged(sender As Object, e As System.EventArgs) Handles rcMain.SelectedPageChanged
    Dim selectedPage As String = Me.rcMain.SelectedPage.Name
    Select Case selectedPage
      Case Me.rpHome.Name, Me.rpSettings.Name
        ShowPanel(Me.pnlHome)
      Case Me.rpAddressBook.Name
        ShowPanel(Me.pnlAddressBook)
      Case Me.rpShipmentEntry.Name
        ShowPanel(Me.pnlShipmentEntry)
      Case Me.rpShipmentLog.Name
        ShowPanel(Me.pnlShipmentLog)
      Case Me.rpTracking.Name
        ShowPanel(Me.pnlTrackingServices)
      Case Me.rpPickups.Name
        ShowPanel(Me.pnlPickupServices)
    End Select

  End Sub

  ''' <summary>
  ''' Hides all six content panels first, then docks the given panel to fill and shows it. This way
  ''' only the requested panel is on screen, whichever one was visible before.
  ''' </summary>
  Public Sub ShowPanel(Panel As Panel)
    pnlHome.Visible = False
    pnlAddressBook.Visible = False
    pnlShipmentEntry.Visible = False
    pnlShipmentLog.Visible = False
    pnlTrackingServices.Visible = False
    pnlPickupServices.Visible = False
    Panel.Dock = DockStyle.Fill
    Panel.Visible = True
  End Sub

#End Region

#Region " 2a - Shipment Entry Methods "

  ''' <summary>
  ''' Settings are re-read after the dialog closes, whatever its result, so _Settings reflects
  ''' anything the dialog saved. DefaultProductsValidation reads that field, so the reload has to
  ''' happen before it runs again.
  ''' </summary>
  Private Sub ShowShipmentDefaults()
    Using frm As frmShipmentDefaults = New frmShipmentDefaults()
      frm.ShowDialog(Me)
    End Using

    Me._Settings = Services.SettingsService.GetSettings()
  End Sub

  ''' <summary>
  ''' Returns an empty string when both the default domestic and the default export product codes
  ''' are found in the product list. Otherwise it returns one message per missing default, each
  ''' ending in CRLF. Example: if only the export default is unknown, the result is the export
  ''' message followed by CRLF.
  ''' </summary>
  Private Function DefaultProductsValidation() As String
    Dim products As List(Of DataEntities.ProductRecord) = Services.LookupListsService.GetAllProductRecords()
    Dim result As String = String.Empty

    If products.Find(Function(Record) Record.Product_Code = _Settings.Def_Dom_Product) Is Nothing Then
      result = result & ResourcesHelper.InvalidDefaultDOMServiceMessage & vbCrLf
    End If
    If products.Find(Function(Record) Record.Product_Code = _Settings.Def_Exp_Product) Is Nothing Then
      result = result & ResourcesHelper.InvalidDefaultEXPServiceMessage & vbCrLf
    End If

    Return result
  End Function

  Private Sub ImportShipments()
    Dim productsValidationMessage As String = DefaultProductsValidation()
    If Not String.IsNullOrEmpty(productsValidationMessage) Then
      MessageBox.Show(Me, ResourcesHelper.ConsiderFollowingErrorsMessage & vbCrLf & productsValidationMessage,
                      ResourcesHelper.ClickToShipMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
      ' On a validation failure the user is taken to the defaults dialog and the import is not
      ' started, even if the defaults are corrected there; the import must be started again.
      ShowShipmentDefaults()
      Return
    End If

    Using frm As WaybillsImportForm = New WaybillsImportForm()
      frm.ShowDialog(Me)
    End Using

    ' Pending shipments and the status counters are refreshed after the import dialog closes,
    ' whatever happened inside it.
    Me.FillPendingShipments()
    Me.FillSystemInformation()
  End Sub

  Private Sub CalculateRate()
    Using frm As frmCalculateRate = New frmCalculateRate()
      frm.ShowDialog(Me)
    End Using

  End Sub

  Private Sub PriceShipments()
    ' GetSelectedRows returns grid row handles; with no selection the method does nothing.
    Dim indexes() As Integer = grdvShipmentEntry.GetSelectedRows()

    If indexes.Length <> 0 Then
      ' The price button is disabled while the progress form runs and is turned back on
      ' afterwards.
      Me.bbiShipmentEntryPriceShipment.Enabled = False

      ' Get the list of selected shipments to be priced
      Dim waybills As New List(Of DataEntities.WaybillRecord)
      For Each index As Integer In indexes
        ' Each selected row must be a WaybillRecordView; DirectCast throws InvalidCastException
        ' for any other row type. The row is then converted to the record type the pricing form
        ' expects.
        waybills.Add(Helpers.ConvertToWaybillRecord(DirectCast(grdvShipmentEntry.GetRow(index), WaybillRecordView)))
      Next

      Using frm As New frmPriceWaybillsProgress(Me, waybills)
        frm.Execute(True)
      End Using

      Me.bbiShipmentEntryPriceShipment.Enabled = True
    End If
  End Sub

  Private Sub ShowCommercialInvoice()
    ' With no focused row, DirectCast of Nothing yields Nothing and no invoice is shown.
    Dim wb As DataEntities.WaybillRecord = DirectCast(Me.grdvShipmentEntry.GetFocusedRow(), DataEntities.WaybillRecord)

    If wb IsNot Nothing Then
      Dim product = _Products.Find(Function(Record) Record.Product_Code = wb.Product)
      Dim IsDutiable As Boolean = False

      ' The dutiable check runs only when the destination and product codes are filled and the
      ' product is known in _Products; otherwise IsDutiable stays False.
      If Not String.IsNullOrEmpty(wb.Dest_Code) AndAlso Not String.IsNullOrEmpty(wb.Product) AndAlso product IsNot Nothing Then
        ' Either flag is enough to mark the shipment dutiable: first the company product type
        ' record for this destination, group and product, and then the product's own Dutiable
        ' flag. Example: a destination record that is not dutiable combined with a dutiable
        ' product still opens the invoice.
        Dim companyProductType = Services.LookupListsService.GetCompanyProductTypeRecord(wb.Dest_Code, wb.Product_Group, wb.Product)

        ' Is the destination setup as dutiable?
        If companyProductType IsNot Nothing AndAlso companyProductType.Dutiable Then
          IsDutiable = True
        ElseIf product.Dutiable Then
          IsDutiable = True
        End If
      End If

      ' Only show the commercial invoice if the shipment is going to a dutiable destination and a dutiable service
      If IsDutiable Then
        Using frm As New frmCommercialInvoice()
          frm.Waybill = wb
          frm.ShowDialog(Me)
        End Using
      End If
    End If
  End Sub

  ''' <summary>
  ''' Builds the path of a "Data" subfolder next to the running assembly's file; the folder is not
  ''' created here.
  ''' </summary>
  Private Function GetDefaultFolder() As String
    Return Path.Combine(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "Data")
  End Function

#End Region

#Region " 2b - Pickups Services Methods "

  ''' <summary>
  ''' As with shipment defaults, _Settings is reloaded after the dialog so that later reads see any
  ''' saved pickup defaults.
  ''' </summary>
  Private Sub PickupDefaults()
    Using frm As frmPickupDefaults = New frmPickupDefaults()
      frm.ShowDialog(Me)
    End Using

    Me._Settings = Services.SettingsService.GetSettings()
  End Sub

#End Region

#Region " 2c - Reinitialize Registration "

  ''' <summary>
  ''' The steps run in order: the registration GUID is cleared and saved, every account record is
  ''' deleted, the flag is set and the form closes. Because the flag is set before Close, it is
  ''' already true when the form's closing events run.
  ''' </summary>
  Public Sub ReinitializeRegistration()
    Me._Settings.Registration_GUID = Nothing
    Services.SettingsService.SaveSettings(Me._Settings)

    ' Each account record returned is deleted one at a time through the account service.
    For Each item In Services.AccountService.GetAllAccountRecords(Nothing)
      Services.AccountService.DeleteAccountRecord(item)
    Next

    _reinitializeRegistration = True
    Me.Close()
  End Sub

#End Region

#Region " 3 - Ribbon Menu Things (Home, Settings, etc) "

  ''' <summary>
  ''' The clicked item's Tag holds the skin name. It is applied to the form's look-and-feel and
  ''' stored with VB SaveSetting in the per-user registry under the given application, section and
  ''' key.
  ''' </summary>
  Private Sub OnPaintStyleClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
    dlfMain.LookAndFeel.SetSkinStyle(e.Item.Tag.ToString())
    SaveSetting("ClickToShip6", "Software\Quadetro\ClickToShip6", "DefaultSkin", e.Item.Tag.ToString())
  End Sub

  ''' <summary>
  ''' The item's Tag is the culture name. The ribbon icon is then looked up from the resource named
  ''' by SelectedLanguage after the change, and LocalizeMainForm reapplies the form's texts in the
  ''' new language.
  ''' </summary>
  Private Sub OnLanguageItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
    Helpers.ChangeSelectedLanguage(e.Item.Tag.ToString())
    Me.bsiLanguages.Glyph = CType(My.Resources.ResourceManager.GetObject(SelectedLanguage.ResourceName), Image)

    LocalizeMainForm()
  End Sub

  ''' <summary>
  ''' The check mark goes to the item whose Caption equals the active skin name, while
  ''' OnPaintStyleClick applies the skin from Tag. Caption and Tag therefore have to match for the
  ''' right item to be checked. Every link must be a BarCheckItem, or DirectCast throws.
  ''' </summary>
  Private Sub bsiSkins_Popup(sender As Object, e As System.EventArgs) Handles bsiSkins.Popup
    Dim itemLink As DevExpress.XtraBars.BarItemLink
    For Each itemLink In Me.bsiSkins.ItemLinks
      DirectCast(itemLink.Item, DevExpress.XtraBars.BarCheckItem).Checked = (itemLink.Item.Caption = Me.dlfMain.LookAndFeel.ActiveSkinName)
    Next
  End Sub

  ''' <summary>
  ''' An item is checked when its Tag equals the current UI culture's name, for example "fr-FR".
  ''' Every link must be a BarCheckItem with a non-null Tag.
  ''' </summary>
  Private Sub bsiLanguages_Popup(sender As Object, e As System.EventArgs) Handles bsiLanguages.Popup
    Dim itemLink As DevExpress.XtraBars.BarItemLink
    For Each itemLink In Me.bsiLanguages.ItemLinks
      DirectCast(itemLink.Item, DevExpress.XtraBars.BarCheckItem).Checked = (itemLink.Item.Tag.ToString() = Threading.Thread.CurrentThread.CurrentUICulture.ToString())
    Next
  End Sub

#End Region

#Region " 4 - UI Events "

#Region " 4a - Home Tab "

  ''' <summary>
  ''' Setting SelectedPage raises SelectedPageChanged, so the shipment entry panel is already
  ''' showing when NewShipment runs.
  ''' </summary>
  Private Sub bbiQuickAccessNewShipment_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiQuickAccessNewShipment.ItemClick
    rcMain.SelectedPage = rpShipmentEntry
    NewShipment()
  End Sub

  Private Sub bbiQuickAccessImportData_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiQuickAccessImportData.ItemClick
    rcMain.SelectedPage = rpShipmentEntry
    ImportShipments()
  End Sub

  ''' <summary>
  ''' After the pickup dialog flow returns, the pickups grid is refilled so a new pickup appears.
  ''' </summary>
  Private Sub bbiQuickAccessNewPickup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiQuickAccessNewPickup.ItemClick
    rcMain.SelectedPage = rpPickups
    CreatePickup(Nothing)
    FillPickups()
  End Sub

  Private Sub bbiQuickAccessEndOfDayManifest_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiQuickAccessEndOfDayManifest.ItemClick
    rcMain.SelectedPage = rpShipmentEntry
    ' Switches to the shipment entry page before starting the manifest run, so its results show
    ' against that panel.
    ManifestShipments(False, "")
  End Sub

  Private Sub bbiAppMenuNewAddressBook_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAppMenuNewAddressBook.ItemClick
    rcMain.SelectedPage = rpAddressBook
    AddAddressBook()
  End Sub

  Private Sub bbiAppMenuNewShipment_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAppMenuNewShipment.ItemClick
    rcMain.SelectedPage = rpShipmentEntry
    NewShipment()
  End Sub

  Private Sub bbiAppMenuNewPickup_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAppMenuNewPickup.ItemClick
    rcMain.SelectedPage = rpPickups
    CreatePickup(Nothing)
    FillPickups()
  End Sub

  Private Sub bbiAppMenuExit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAppMenuExit.ItemClick
    Me.Close()
  End Sub

  Private Sub bbiHomeQuickTour_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHomeQuickTour.ItemClick
    ' The link is opened with the shell's default handler only when one is configured.
    If Not String.IsNullOrEmpty(_Settings.QuickTourLink) Then
      Diagnostics.Process.Start(_Settings.QuickTourLink)
    End If
  End Sub

  Private Sub bbiHomeWhatsNew_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHomeWhatsNew.ItemClick
    If Not String.IsNullOrEmpty(_Settings.WhatNewLink) Then
      Diagnostics.Process.Start(_Settings.WhatNewLink)
    End If
  End Sub

  Private Sub bbiHomeSOS_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHomeSOS.ItemClick
    ' Opens the configured SOS link with the shell's default handler.
    Diagnostics.Process.Start(_Settings.SOSLink)
  End Sub

  Private Sub bbiHomeCheckForUpgrades_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHomeCheckForUpgrades.ItemClick
    Using frm As New frmCheckForUpgrades()
      frm.ShowDialog(Me)
    End Using
  End Sub

  Private Sub bbiHomeRateCalculator_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHomeRateCalculator.ItemClick
    CalculateRate()
  End Sub

  Private Sub bbiQuotations_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiQuotations.ItemClick
    Using frm As New frmQuotations()
      frm.ShowDialog(Me)
    End Using
  End Sub

  Private Sub bbiHomeChangePassword_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHomeChangePassword.ItemClick
    Using frm As New frmSecurityPasswordForm()
      frm.ShowDialog(Me)
    End Using
  End Sub

  ''' <summary>
  ''' The link is marked visited even when it has no target. Tag holds the hyperlink that UpdateNews
  ''' stored and stays Nothing if no news item filled this slot.
  ''' </summary>
  Private Sub lnkNews1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNews1.LinkClicked
    lnkNews1.LinkVisited = True
    If lnkNews1.Tag IsNot Nothing Then
      Diagnostics.Process.Start(lnkNews1.Tag.ToString())
    End If
  End Sub

  Private Sub lnkNews2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNews2.LinkClicked
    lnkNews2.LinkVisited = True
    If lnkNews2.Tag IsNot Nothing Then
      Diagnostics.Process.Start(lnkNews2.Tag.ToString())
    End If
  End Sub

  Private Sub lnkNews3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNews3.LinkClicked
    lnkNews3.LinkVisited = True
    If lnkNews3.Tag IsNot Nothing Then
      Diagnostics.Process.Start(lnkNews3.Tag.ToString())
    End If
  End Sub

  Private Sub lnkNews4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNews4.LinkClicked
    lnkNews4.LinkVisited = True
    If lnkNews4.Tag IsNot Nothing Then
      Diagnostics.Process.Start(lnkNews4.Tag.ToString())
    End If
  End Sub

  Private Sub lnkNews5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNews5.LinkClicked
    lnkNews5.LinkVisited = True
    If lnkNews5.Tag IsNot Nothing Then
      Diagnostics.Process.Start(lnkNews5.Tag.ToString())
    End If
  End Sub

  Private Sub lnkStayConnectedQuadetro_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkStayConnectedQuadetro.LinkClicked
    ' Opens a fixed public page with the shell's default handler.
    Diagnostics.Process.Start("http://www.quadetro.com")
  End Sub

  Private Sub lnkStayConnectedTwitter_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkStayConnectedTwitter.LinkClicked
    Diagnostics.Process.Start("http://twitter.com/quadetro")
  End Sub

  Private Sub lnkStayConnectedFacebook_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkStayConnectedFacebook.LinkClicked
    Diagnostics.Process.Start("http://www.facebook.com/quadetro")
  End Sub

  Private Sub lnkQuickLinksNewShipment_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkQuickLinksNewShipment.LinkClicked
    rcMain.SelectedPage = rpShipmentEntry
    NewShipment()
  End Sub

  Private Sub lnkQuickLinksImportShipments_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkQuickLinksImportShipments.LinkClicked
    rcMain.SelectedPage = rpShipmentEntry
    ImportShipments()
  End Sub

  Private Sub lnkQuickLinksNewPickup_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkQuickLinksNewPickup.LinkClicked
    rcMain.SelectedPage = rpPickups
    CreatePickup(Nothing)
    FillPickups()
  End Sub

  Private Sub lnkQuickLinksIssueEndOfDayManifest_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkQuickLinksIssueEndOfDayManifest.LinkClicked
    rcMain.SelectedPage = rpShipmentEntry
    ManifestShipments(False, "")
  End Sub

  Private Sub btnTrackShipments_Click(sender As Object, e As System.EventArgs) Handles btnTrackShipments.Click
    ' Whitespace is trimmed from the whole text first, then the text is split on CRLF only and
    ' each number is trimmed. Example: "123" CRLF " 456 " queues "123" and "456". Duplicates of
    ' requests already queued are skipped by AddToTrackingQueue.
    If Not String.IsNullOrEmpty(txtShipmentsNumbers.Text.Trim()) Then
      Dim shipmentNumbers As String() = txtShipmentsNumbers.Text.Trim().Split({vbCrLf}, StringSplitOptions.None)
      For Each shipmentNumber As String In shipmentNumbers
        AddToTrackingQueue("Waybill", shipmentNumber.Trim())
      Next
      ' The request list is refreshed and the box cleared before switching pages, so the tracking
      ' page shows the queued numbers when ProcessTrackingQueue runs.
      FillTrackingRequests()
      txtShipmentsNumbers.Text = String.Empty
      rcMain.SelectedPage = rpTracking
      ProcessTrackingQueue()
    End If
  End Sub

#End Region

#Region " 4b - Address Book Tab "

  ''' <summary>
  ''' Exports the grid's selected rows with a template picked in a dialog. T must expose a public ID
  ''' property whose value converts to Integer; it is read through reflection, and GetProperty
  ''' returns Nothing if it is missing, which makes the GetValue call throw.
  ''' </summary>
  Private Sub ExportData(Of T)(ExportType As [Lib].Enums.ExportTypeEnum, GridView As DevExpress.XtraGrid.Views.Grid.GridView,
                               Title As String)
    Using frm As frmExportTemplates = New frmExportTemplates()
      frm.ExportType = ExportType

      ' Nothing happens unless the template dialog returns Yes rather than OK.
      If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
        ' Get selected row ID's
        Dim selectedRows As Integer() = GridView.GetSelectedRows()

        Dim list As New List(Of Integer)

        For Each index As Integer In selectedRows
          Dim record As T = CType(GridView.GetRow(index), T)
          ' Example: a selected row whose ID is 42 adds 42 to the list passed to the export
          ' dialog.
          Dim record_ID As Integer = CInt(record.GetType().GetProperty("ID").GetValue(record, Nothing))
          list.Add(record_ID)
        Next

        ' Export selected data
        If list.Count > 0 Then
          Using frm2 As New frmExportDataCallDialog(Me, list, frm.SelectedExportTemplateID)
            If frm2.Execute(True, False) Then
              ' Automatically open the exported file if the user wants
              Dim template As BusinessEntities.FullExportTemplateRecord = Services.ExportService.GetFullExportTemplate(frm.SelectedExportTemplateID)
              If template IsNot Nothing Then
                If template.Template IsNot Nothing Then
                  If MessageBox.Show(String.Format(ResourcesHelper.ExportedFileOpeningConfirmationMessage, template.Template.FileFullPath), ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Diagnostics.Process.Start(template.Template.FileFullPath)
                  End If
                End If
              End If
            End If
          End Using
        Else
          Helpers.ShowWarningMessage(ResourcesHelper.NoRecordsToExportMessage, ResourcesHelper.ClickToShipMessage)
        End If
      End If
    End Using
  End Sub

#End Region

#End Region

#Region " 5 - Main Page Updates "

  ''' <summary>
  ''' Copies the account number and station ID from the cached _Settings, so it shows stale values
  ''' unless _Settings was reloaded first.
  ''' </summary>
  Private Sub FillAccountInformation()
    Me.lblReferenceInformationAccountInfoValue.Text = Me._Settings.Customer_AcctNo
    Me.lblReferenceInformationOfficeInfoValue.Text = Me._Settings.Station_ID
  End Sub

  ''' <summary>
  ''' A non-empty statistics dictionary must contain all three keys, or the indexer throws
  ''' KeyNotFoundException. A null or empty dictionary shows zeros instead.
  ''' </summary>
  Private Sub FillSystemInformation()
    Dim stats As Dictionary(Of String, Integer) = Services.WaybillService.GetWaybillsStatistics()

    ' ReSharper disable UseNullPropagation
    If Not stats Is Nothing AndAlso stats.Count > 0 Then
      Me.lblSysStatusPendingShipmentsValue.Text = stats("PendingCount").ToString()
      Me.lblSysStatusTodaysManifestedValue.Text = stats("ManifestedToday").ToString()
      Me.lblSysStatusYesterdaysManifestedValue.Text = stats("ManifestedYesterday").ToString()
    Else
      Me.lblSysStatusPendingShipmentsValue.Text = "0"
      Me.lblSysStatusTodaysManifestedValue.Text = "0"
      Me.lblSysStatusYesterdaysManifestedValue.Text = "0"
    End If

    ' Stock levels follow the same rule: both "EXP" and "DOM" keys are required when the
    ' dictionary is non-empty.
    Dim loads As Dictionary(Of String, Integer) = Services.WaybillRangeService.GetWaybillsAvailableLoads()

    If Not loads Is Nothing AndAlso loads.Count > 0 Then
      Me.lblSysStatusInternationalStockLevelValue.Text = loads("EXP").ToString()
      Me.lblSysStatusDomesticStockLevelValue.Text = loads("DOM").ToString()
    Else
      Me.lblSysStatusInternationalStockLevelValue.Text = "0"
      Me.lblSysStatusDomesticStockLevelValue.Text = "0"
    End If

    loads = Nothing

    ' Shows the resource string from frmMain's resources when no upgrade check has been recorded,
    ' and the stored value otherwise.
    Dim language As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmMain))
    Me.lblSysStatusLastCheckForUpgradesValue.Text = CStr(If(Me._Settings.LastCheckForUpgrades Is Nothing, language.GetString("LastCheckForUpgradesNever"), Me._Settings.LastCheckForUpgrades))
  End Sub

  ''' <summary>
  ''' Fetches news through a progress form and fills at most five links from the first five records;
  ''' any extra records are ignored. A missing or null slot leaves that link's earlier Text and Tag
  ''' unchanged. Example: three records update links 1 to 3, while links 4 and 5 keep whatever they
  ''' showed before.
  ''' </summary>
  Private Sub UpdateNews()
    Using frm As New frmGetNews(Me)
      frm.Execute(True, False)
      _NewsRecords = frm.NewsRecords

      ' Check if there is at least one news to show
      If _NewsRecords Is Nothing OrElse _NewsRecords.Count = 0 Then
        Return
      End If

      ' News 1
      If _NewsRecords(0) IsNot Nothing Then
        Me.lnkNews1.Text = _NewsRecords(0).Title
        Me.lnkNews1.Tag = _NewsRecords(0).Hyperlink
      End If

      ' News 2
      If _NewsRecords.Count > 1 AndAlso _NewsRecords(1) IsNot Nothing Then
        Me.lnkNews2.Text = _NewsRecords(1).Title
        Me.lnkNews2.Tag = _NewsRecords(1).Hyperlink
      End If

      ' News 3
      If _NewsRecords.Count > 2 AndAlso _NewsRecords(2) IsNot Nothing Then
        Me.lnkNews3.Text = _NewsRecords(2).Title
        Me.lnkNews3.Tag = _NewsRecords(2).Hyperlink
      End If

      ' News 4
      If _NewsRecords.Count > 3 AndAlso _NewsRecords(3) IsNot Nothing Then
        Me.lnkNews4.Text = _NewsRecords(3).Title
        Me.lnkNews4.Tag = _NewsRecords(3).Hyperlink
      End If

      ' News 5
      If _NewsRecords.Count > 4 AndAlso _NewsRecords(4) IsNot Nothing Then
        Me.lnkNews5.Text = _NewsRecords(4).Title
        Me.lnkNews5.Tag = _NewsRecords(4).Hyperlink
      End If
    End Using
  End Sub

#Region " 5b - Address Book Page "

  ''' <summary>
  ''' Fills the Address Book grid
  ''' </summary>
  Private Sub FillAddressBook()
    ' The service result becomes the grid's data source, and RefreshDataSource makes the grid
    ' reload its rows from it.
    Dim records As List(Of BusinessEntities.AddressBookFlatRecord)

    records = Services.AddressBookService.GetAllAddressBookSelectorRecords(False)

    Me.grdAddressBook.DataSource = records
    Me.grdAddressBook.RefreshDataSource()
  End Sub

  Private Sub bbiAddressBookNew_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookNew.ItemClick
    AddAddressBook()
  End Sub

  Private Sub bbiAddressBookEdit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookEdit.ItemClick
    EditAddressBook()
  End Sub

  ''' <summary>
  ''' The grid is refilled only when the add dialog returns OK.
  ''' </summary>
  Private Sub AddAddressBook()
    Using frm As New frmAddressBookAddEdit()
      If frm.ShowDialog(Me) = DialogResult.OK Then
        ' Refresh the grid
        FillAddressBook()
      End If
    End Using
  End Sub

  Private Sub EditAddressBook()
    ' With no focused row the method returns without opening the dialog.
    Dim record As BusinessEntities.AddressBookFlatRecord = DirectCast(grdvAddressBook.GetFocusedRow(), BusinessEntities.AddressBookFlatRecord)

    If record Is Nothing Then
      Return
    End If

    Using frm As New frmAddressBookAddEdit()
      ' The record's ID is set before ShowDialog so the dialog already has it when it opens.
      frm.ID = record.ID
      If frm.ShowDialog(Me) = DialogResult.OK Then
        ' Refresh the grid
        FillAddressBook()
      End If
    End Using
  End Sub

  Private Sub AddressBookShipTo()
    Dim rows As Integer() = grdvAddressBook.GetSelectedRows()

    ' The checks run in order: selection first, then the account's manual entry setting, then
    ' stock. Any one failing stops the run before the ship-to dialog opens.
    If rows Is Nothing OrElse rows.Length <= 0 Then Return

    ' Check manifest stock level
    Dim accountnNumber As String = Services.SettingsService.GetSettings().Customer_AcctNo
    ' The account is looked up from freshly loaded settings rather than the cached _Settings.
    Dim account As DataEntities.AccountRecord = Services.AccountService.GetByNumberAccountRecord(accountnNumber)

    ' Manual AWB entry must be disabled
    If account.AllowManualAWBNumberEntry = True Then
      Helpers.ShowWarningMessage(ResourcesHelper.ManualShipmentNumberEntryRequiredMessage, ResourcesHelper.ClickToShipMessage)
      Return
    End If

    ' The "EXP" and "DOM" counts must each be at least the number of selected addresses. Example:
    ' 5 rows with EXP 10 and DOM 3 shows the stock warning and stops.
    Dim ranges As Dictionary(Of String, Integer) = Services.AccountService.GetAccountStockCount(accountnNumber)
    Dim stock As New [Lib].BusinessEntities.AccountRangesCounts() With {.AccountNumber = accountnNumber,
                                                     .Ranges = ranges, .WaybillsCount = rows.Length}

    If stock.Ranges("EXP") < stock.WaybillsCount OrElse
        stock.Ranges("DOM") < stock.WaybillsCount Then
      Helpers.ShowWarningMessage(ResourcesHelper.InsufficientStockRangeMessage, ResourcesHelper.ClickToShipMessage)
      Return
    End If

    ' Get list and ship to
    Dim addresses As New List(Of BusinessEntities.AddressBookFlatRecord)

    For Each index As Integer In rows
      ' Each selected row is cast to an address book record in grid selection order.
      addresses.Add(CType(grdvAddressBook.GetRow(index), BusinessEntities.AddressBookFlatRecord))
    Next

    Using frm As New frmShipToAddressesCallDialog(Me, addresses)
      ' When the ship-to run reports failure, nothing is refreshed and the page stays on the
      ' address book.
      If Not frm.Execute(True, False) Then Return

      FillPendingShipments()
      FillSystemInformation()
      rcMain.SelectedPage = rpShipmentEntry
    End Using

  End Sub

  Private Sub bbiAddressBookDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookDelete.ItemClick
    DeleteAddressBookRecords()
  End Sub

  Private Sub bbiAddressBookShipToSelected_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddressBookShipToSelected.ItemClick
    ' The button is disabled for the duration of the run and re-enabled after every normal return,
    ' including the early warning exits.
    Me.bbiAddressBookShipToSelected.Enabled = False
    AddressBookShipTo()
    Me.bbiAddressBookShipToSelected.Enabled = True
  End Sub

#End Region

#End Region

#Region " Tracking Requests Methods "

  ''' <summary>
  ''' A request is added only when no queued request has the same Type and Parameters, so each
  ''' number is queued once. Processing the queue happens elsewhere.
  ''' </summary>
  Private Sub AddToTrackingQueue(Type As String, Value As String)
    Dim request = _TrackingRequests.Find(Function(Req) Req.Type = Type AndAlso Req.Parameters = Value)
    If request Is Nothing Then
      _TrackingRequests.Add(New BusinessEntities.TrackRequestRecord() With {.Type = Type, .Parameters = Value})
    End If
  End Sub

#End Region

End Class
