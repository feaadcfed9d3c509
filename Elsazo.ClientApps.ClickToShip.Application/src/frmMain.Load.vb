' Builds and tears down the main ribbon window of the shipping client. The constructor restores
' the skin and grid layouts from the registry and loads settings. When online, it runs a fixed
' sequence of modal call dialogs that refresh products, stock ranges, accounts, schemes,
' currencies, countries and cities, and it can close the form when account details are stale. The
' Load handler re-parents the section panels, fills three combo editors through paired Load/Bind
' methods that share list fields, builds the skin and language menus, starts four background
' loaders and registers the current user. FormClosed saves the grid layouts, deletes that user
' record and ends the process unless a restart is pending.
#Region "Imports"

Imports System.ComponentModel

Imports System.Threading

Imports System.Net

Imports DevExpress.Utils

Imports DevExpress.Skins

Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraNavBar

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraEditors.Controls

Imports Elsazo.ClientApps.Lib.Framework

Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services

Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.Structures
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

#End Region


Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Controls"

    Private WithEvents txtTrackWaybill As System.Windows.Forms.TextBox

#End Region

#Region "Private Properties"

    Private _SelectAll As Boolean = False

    Private _reinitializeRegistration As Boolean = False

    ''' <summary>
    ''' Read in frmMain_FormClosed: when True the process is left to close normally instead of being
    ''' killed.
    ''' </summary>
    Private _Restart As Boolean = False
    ''' <summary>
    ''' Starts True and is cleared as the last step of frmMain_Load, so it is True only until the
    ''' first load has finished.
    ''' </summary>
    Private _FirstLoad As Boolean = True

    Private _InvokeEndPrinting As Boolean = False


#End Region

#Region "Constructors"

    ''' <summary>
    ''' InitializeComponent must run first, because every later step uses designer-created controls
    ''' such as dlfMain and the grid views.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' The skin name comes from the registry through GetSetting with an empty default, so a
        ' machine with no stored value passes an empty name to SetSkinStyle.
        dlfMain.LookAndFeel.SetSkinStyle(GetSetting("ClickToShip6", "Software\Quadetro\ClickToShip6", "DefaultSkin", ""))

        ' These four registry keys are the same ones frmMain_FormClosed writes to, so a path
        ' changed here must also change there or saved layouts stop being restored.
        grdvShipmentEntry.RestoreLayoutFromRegistry("Software\Quadetro\ClickToShip6\Grids\ShipmentEntry")
        grdvAddressBook.RestoreLayoutFromRegistry("Software\Quadetro\ClickToShip6\Grids\AddressBook")
        grdvShipmentLog.RestoreLayoutFromRegistry("Software\Quadetro\ClickToShip6\Grids\ShipmentLog")
        grdvTrackingResults.RestoreLayoutFromRegistry("Software\Quadetro\ClickToShip6\Grids\TrackingResults")

        ' Settings are loaded before the online block so _Settings has a value even when every
        ' dialog below is skipped.
        _Settings = SettingsService.GetSettings()

        If Not IsOffline Then

            ' Each call dialog runs to completion and is disposed by its Using block before the
            ' next starts, so the refreshes happen strictly in this order on the constructor's
            ' thread.
            Using GetCustomerProductsServicesDialog As New frmGetCustomerProductsServicesCallDialog(Me)
                GetCustomerProductsServicesDialog.Execute(True, False)
            End Using

            RefreshOnlineStockRanges()

            Using UpdateAccountDialog As New frmUpdateRegisteredAccountsInformationCallDialog(Me)
                UpdateAccountDialog.Execute(True, False)
            End Using

            Using UpdateSchemesListDialog As New frmGetSchemesCallDialog(Me)
                UpdateSchemesListDialog.Execute(True, True)
            End Using

            ' Reread after the preceding dialogs so ShieldEnabled is tested against the stored
            ' settings as they are now, not the copy taken before them.
            _Settings = SettingsService.GetSettings()

            If _Settings.ShieldEnabled Then

                ' Currency rates are requested for the current UTC time, independent of the
                ' machine's local time zone.
                Using GetCurrenciesDialog As New frmUpdateCurrenciesRatesCallDialog(Me, DateTime.UtcNow, Nothing)
                    GetCurrenciesDialog.Execute(True, True)
                End Using

            End If

            Using UpdateCountryListDialog As New frmRefreshCountriesCodesCallDialog(Me)
                UpdateCountryListDialog.Execute(True, True)
            End Using

            Using UpdateNonServicableCitiesDialog As New frmUpdateNonServicableCitiesDialog(Me)

                UpdateNonServicableCitiesDialog.Execute(True, True)

            End Using

            ' TimeSpan.Days counts whole days only: a last refresh 6 days 23 hours ago gives 6 and
            ' skips the dialog, while one exactly 7 days ago runs it.
            If DateTime.Now.Subtract(SettingsService.GetSettings.LastCitiesCorrectionsRefresh).Days >= 7 Then

                Using UpdateCitiesCorrectionsDialog As New frmRefreshCitiesCorrections(Me)

                    UpdateCitiesCorrectionsDialog.Execute(True, True)

                End Using

            End If

        End If

        ' Checked even when offline, and both settings are read because And does not
        ' short-circuit; e.g. 8 days since the last account refresh with the mandatory flag set
        ' shows the warning and closes the form.
        If DateTime.Now.Subtract(SettingsService.GetSettings.LastAccountDetailsRefresh).Days >= 7 And
            SettingsService.GetSettings.AccountRefreshMandatoryStatus Then

            ShowErrorMessage(ResourcesHelper.AccountNotUpdatedWarningMessage, ResourcesHelper.ClickToShipMessage)

            MyBase.Close()

            ' Leaving here also skips the upgrade-manager copy below.
            Exit Sub

        End If

        ' The copy dialog runs only when the upgrade manager exists in the Temp folder under the
        ' application directory.
        If IO.File.Exists(IO.Path.Combine(My.Application.Info.DirectoryPath, "Temp\UpgradeManager.exe")) Then
            Using CopyUpgradeManagerService As New frmCopyUpgradeManagerCallDialog(Me)
                CopyUpgradeManagerService.Execute(True, False)
            End Using
        End If

    End Sub

#End Region

#Region "Form Events"


    ''' <summary>
    ''' Writes to the same registry keys the constructor restores from, so column layouts persist
    ''' between sessions.
    ''' </summary>
    Private Sub frmMain_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        grdvShipmentEntry.SaveLayoutToRegistry("Software\Quadetro\ClickToShip6\Grids\ShipmentEntry")
        grdvAddressBook.SaveLayoutToRegistry("Software\Quadetro\ClickToShip6\Grids\AddressBook")
        grdvShipmentLog.SaveLayoutToRegistry("Software\Quadetro\ClickToShip6\Grids\ShipmentLog")
        grdvTrackingResults.SaveLayoutToRegistry("Software\Quadetro\ClickToShip6\Grids\TrackingResults")

        ' Removes the record that frmMain_Load saved, using the ID it was given on save.
        LoggedInUsersService.Delete(LoggedInUserRecord.ID)

        ' Kill ends the process at once, background workers included; with _Restart set, closing
        ' continues through the normal path instead.
        If _Restart = False Then
            Process.GetCurrentProcess().Kill()
        End If


    End Sub


#End Region

#Region "Load Data Sources"

    ''' <summary>
    ''' Fetches the lookup list into the shared field and replaces each item's Text with the
    ''' localized resource string keyed by its ID; BindShipmentLogSearchByFields must run afterwards
    ''' to show it. An ID missing from the resources leaves Text as Nothing.
    ''' </summary>
    Private Sub LoadShipmentLogSearchByFields()
        Dim objResourceManager As Resources.ResourceManager
        Dim objEnumerator As List(Of ShipmentLogSearchByItem).Enumerator

        _ShipmentLogSearchFields = LookupListsService.GetAllShipmentLogSearchByFields()

        If _ShipmentLogSearchFields IsNot Nothing AndAlso _ShipmentLogSearchFields.Count > 0 Then
            objResourceManager = New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ShipmentLogSearchByFields", GetType(My.Resources.ShipmentLogSearchByFields).Assembly)

            ' The list enumerator is a structure, so it is disposed explicitly in Finally rather
            ' than by a For Each.
            Try
                objEnumerator = _ShipmentLogSearchFields.GetEnumerator
                While objEnumerator.MoveNext
                    objEnumerator.Current.Text = objResourceManager.GetString(objEnumerator.Current.ID)
                End While
            Finally
                objEnumerator.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the editor's items first so repeated binding does not duplicate entries. It then adds
    ''' one item per record text and selects the first record; an empty or missing list leaves the
    ''' editor empty and EditValue untouched.
    ''' </summary>
    Private Sub BindShipmentLogSearchByFields()
        Dim objEnumerator As List(Of ShipmentLogSearchByItem).Enumerator
        Dim objComboBoxItem As ComboBoxItem

        Dim objRecord As ShipmentLogSearchByItem

        beiShipmentLogSearchByEdit.Items.Clear()

        If _ShipmentLogSearchFields IsNot Nothing AndAlso _ShipmentLogSearchFields.Count > 0 Then

            Try
                objEnumerator = _ShipmentLogSearchFields.GetEnumerator

                While objEnumerator.MoveNext
                    objRecord = objEnumerator.Current

                    objComboBoxItem = New ComboBoxItem
                    objComboBoxItem.Value = objRecord.Text

                    beiShipmentLogSearchByEdit.Items.Add(objComboBoxItem)
                End While
            Finally
                objEnumerator.Dispose()
            End Try

            ' EditValue holds the localized text, not the ID, so code reading the selection must
            ' match it back against Text.
            beiShipmentLogSearchBy.EditValue = _ShipmentLogSearchFields(0).Text
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as LoadShipmentLogSearchByFields, for the period list and its own resource set.
    ''' </summary>
    Private Sub LoadShipmentLogPeriodFields()
        Dim objResourceManager As Resources.ResourceManager
        Dim objEnumerator As List(Of ShipmentLogSearchFieldPeriod).Enumerator

        _ShipmentLogPeriodFields = LookupListsService.GetAllShipmentLogSearchPeriodFields()

        If _ShipmentLogPeriodFields IsNot Nothing AndAlso _ShipmentLogPeriodFields.Count > 0 Then
            objResourceManager = New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ShipmentLogSearchFieldPeriods", GetType(My.Resources.ShipmentLogSearchFieldPeriods).Assembly)

            Try
                objEnumerator = _ShipmentLogPeriodFields.GetEnumerator
                While objEnumerator.MoveNext
                    objEnumerator.Current.Text = objResourceManager.GetString(objEnumerator.Current.ID)
                End While
            Finally
                objEnumerator.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills the period editor from _ShipmentLogPeriodFields and selects the first period, so the
    ''' list order decides the default period.
    ''' </summary>
    Private Sub BindShipmentLogPeriodFields()
        Dim objEnumerator As List(Of ShipmentLogSearchFieldPeriod).Enumerator
        Dim objComboBoxItem As ComboBoxItem

        Dim objRecord As ShipmentLogSearchFieldPeriod

        beiShipmentLogPeriodEdit.Items.Clear()

        If _ShipmentLogPeriodFields IsNot Nothing AndAlso _ShipmentLogPeriodFields.Count > 0 Then

            Try
                objEnumerator = _ShipmentLogPeriodFields.GetEnumerator

                While objEnumerator.MoveNext
                    objRecord = objEnumerator.Current

                    objComboBoxItem = New ComboBoxItem
                    objComboBoxItem.Value = objRecord.Text

                    beiShipmentLogPeriodEdit.Items.Add(objComboBoxItem)
                End While
            Finally
                objEnumerator.Dispose()
            End Try

            beiShipmentLogPeriod.EditValue = _ShipmentLogPeriodFields(0).Text

        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the address book search fields; BindAddressBookSearchByFields depends on
    ''' the Text values set here.
    ''' </summary>
    Private Sub LoadAddressBookSearchByFields()
        Dim objResourceManager As Resources.ResourceManager
        Dim objEnumerator As List(Of AddressBookSearchByItem).Enumerator

        _AddressBookSearchByFields = LookupListsService.GetAllAddressBookSearchByFields()

        If _AddressBookSearchByFields IsNot Nothing AndAlso _AddressBookSearchByFields.Count > 0 Then
            objResourceManager = New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.AddressBookSearchByItems", GetType(My.Resources.AddressBookSearchByItems).Assembly)

            Try
                objEnumerator = _AddressBookSearchByFields.GetEnumerator
                While objEnumerator.MoveNext
                    objEnumerator.Current.Text = objResourceManager.GetString(objEnumerator.Current.ID)
                End While
            Finally
                objEnumerator.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the other Bind methods, defaulting the address book search to the first field in the
    ''' list.
    ''' </summary>
    Private Sub BindAddressBookSearchByFields()
        Dim objEnumerator As List(Of AddressBookSearchByItem).Enumerator
        Dim objComboBoxItem As ComboBoxItem

        Dim objRecord As AddressBookSearchByItem

        beiAddressBookSearchByEdit.Items.Clear()

        If _AddressBookSearchByFields IsNot Nothing AndAlso _AddressBookSearchByFields.Count > 0 Then

            Try
                objEnumerator = _AddressBookSearchByFields.GetEnumerator

                While objEnumerator.MoveNext
                    objRecord = objEnumerator.Current

                    objComboBoxItem = New ComboBoxItem
                    objComboBoxItem.Value = objRecord.Text

                    beiAddressBookSearchByEdit.Items.Add(objComboBoxItem)
                End While
            Finally
                objEnumerator.Dispose()
            End Try

            beiAddressBookSearchBy.EditValue = _AddressBookSearchByFields(0).Text

        End If
    End Sub



#End Region

#Region "Form"
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = String.Format(ResourcesHelper.ClickToShipBuildMessage, 6048)

        ' Turns off the WinForms check that throws when controls are accessed from a thread other
        ' than the one that created them.
        Control.CheckForIllegalCrossThreadCalls = False

        ' A new empty list on each load, so tracking requests never carry over from an earlier
        ' state.
        _TrackingRequests = New List(Of TrackRequestRecord)

        FillAccountInformation()
        FillSystemInformation()

        _Products = LookupListsService.GetAllProducts()

        'Set ControlBoxes parents to prevent clipping
        '--------------------------------------------

        pnlPickupServices.Parent = Me
        pnlPickupServices.BringToFront()
        pnlTrackingServices.Parent = Me
        pnlTrackingServices.BringToFront()

        pnlShipmentLog.Parent = Me
        pnlShipmentLog.BringToFront()

        pnlShipmentLog.Parent = Me
        pnlShipmentLog.BringToFront()

        pnlShipmentEntry.Parent = Me
        pnlShipmentEntry.BringToFront()

        pnlAddressBook.Parent = Me
        pnlAddressBook.BringToFront()

        ' BringToFront order sets the z-order, and the last panel brought forward sits on top, so
        ' the home panel is placed last and docked to fill the form as the visible start page.
        pnlHome.Parent = Me
        pnlHome.BringToFront()
        pnlHome.Dock = DockStyle.Fill
        pnlHome.Visible = True

        'Load and bind SearchByFields for AddressBook
        '--------------------------------------------

        LoadAddressBookSearchByFields()
        ' Each Bind reads the field its Load call just filled, so the pairs must stay in this
        ' order.
        BindAddressBookSearchByFields()

        'Load and bind SearchByFields for ShipmentLog
        '--------------------------------------------

        LoadShipmentLogSearchByFields()
        BindShipmentLogSearchByFields()

        'Load and bind PeriodFields for ShipmentLog
        '------------------------------------------

        LoadShipmentLogPeriodFields()
        BindShipmentLogPeriodFields()

        'Set Deafult Search times
        '------------------------


        beiShipmentLogPeriodFromDate.EditValue = Now.Date
        beiShipmentLogPeriodToDate.EditValue = Now.Date

        ' Both dates default to today and start disabled; they remain locked unless other code
        ' enables them.
        beiShipmentLogPeriodFromDate.Enabled = False
        beiShipmentLogPeriodToDate.Enabled = False


        ' Offline adjustments run after permissions have been applied.
        ApplyPermissions()

        If IsOffline Then
            ApplyOfflineSettings()
        End If

        ' Forces the ribbon to finish initializing before check items are created on it below.
        rcMain.ForceInitialize()

        ' Adds one unchecked menu item per skin registered with the skin manager; the Tag carries
        ' the skin name for OnPaintStyleClick.
        For Each objContainer As SkinContainer In SkinManager.Default.Skins
            Dim objCheckItem As BarCheckItem = rcMain.Items.CreateCheckItem(objContainer.SkinName, False)

            objCheckItem.Tag = objContainer.SkinName
            AddHandler objCheckItem.ItemClick, New ItemClickEventHandler(AddressOf OnPaintStyleClick)

            bsiSkins.ItemLinks.Add(objCheckItem)
        Next

        ' Builds the language menu: an item is checked when its Code equals the current culture's
        ' two-letter language name (culture "fr-FR" gives "fr"), and that item's glyph is also
        ' shown on the submenu.
        Dim languagesList As List(Of LanguageRecord) = LookupListsService.GetAllLanguages()

        If languagesList IsNot Nothing AndAlso languagesList.Count > 0 Then
            Dim cultureFound As Boolean = False

            For Each objItem As LanguageRecord In languagesList
                Dim objCheckItem As BarCheckItem

                ' Reset for every item so only the matching language is created checked.
                cultureFound = False

                If Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName = objItem.Code Then
                    cultureFound = True

                    bsiLanguages.Glyph = My.Resources.ResourceManager.GetObject(objItem.ResourceName)
                End If

                objCheckItem = rcMain.Items.CreateCheckItem(objItem.Description, cultureFound)
                objCheckItem.Tag = objItem.Code
                objCheckItem.Glyph = My.Resources.ResourceManager.GetObject(objItem.ResourceName)

                AddHandler objCheckItem.ItemClick, New ItemClickEventHandler(AddressOf OnLanguageItemClick)

                bsiLanguages.ItemLinks.Add(objCheckItem)
            Next
        End If

        If Not IsOffline Then
            ' News is fetched only when online.
            UpdateNews()
        End If

        ' The four loaders run in the background while the form finishes loading.
        bgwAddressBookRecords.RunWorkerAsync()
        bgwPendingShipmentsRecords.RunWorkerAsync()
        bgwManifestedShipmentsRecords.RunWorkerAsync()
        bgwPickupsRecords.RunWorkerAsync()

        ' Uses the application login when a user is signed in, otherwise the Windows account name.
        LoggedInUserRecord = New LoggedInUserRecord
        If LoggedInUser IsNot Nothing Then
            LoggedInUserRecord.UserName = LoggedInUser.User.User_Login
        Else
            LoggedInUserRecord.UserName = My.User.Name
        End If

        LoggedInUserRecord.MachineName = Dns.GetHostName()
        ' The IP recorded is the first address DNS returns for the machine's own host name.
        LoggedInUserRecord.IPAddress = Dns.GetHostEntry(LoggedInUserRecord.MachineName).AddressList(0).ToString

        ' This saved record is the one frmMain_FormClosed deletes by its ID.
        LoggedInUsersService.Save(LoggedInUserRecord)

        ' Backup, restore and compact stay enabled for every engine except SQL Server.
        If DBSettingsService.GetDBConnectionInformation().CurrentEngine = DBProvider.SQLServer Then
            bbiSettingsDBBackup.Enabled = False
            bbiSettingsDBRestore.Enabled = False
            bbiSettingsDBCompact.Enabled = False
        End If

        ' Opens on the home ribbon page to match the home panel shown above.
        rcMain.SelectedPage = rpHome

        ' Cleared last, so _FirstLoad stays True for everything that runs during loading.
        _FirstLoad = False
    End Sub


#End Region

End Class
