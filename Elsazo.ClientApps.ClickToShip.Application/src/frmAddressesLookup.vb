' Dialog that looks up post codes for a country, city and state and hands the chosen one back to
' the caller. The constructor fills the country list and pre-populates the inputs from its
' arguments. Search queries AddressService and binds the returned list to the grid. OK or a
' double-click stores the focused row's entry in SelectedPostCode and closes with DialogResult.OK.
' Changing the country shows its post code masks and loads city auto-complete suggestions, and
' SelectedPostCode stays Nothing after Cancel.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Public Class frmAddressesLookup

#Region "Declarations"
    Private _CountryCode As String
    Private _CityName As String
    Private _State As String

    ''' <summary>
    ''' Indexed by the combo's SelectedIndex in cmbCountries_SelectedIndexChanged, so its order must
    ''' match the combo items.
    ''' </summary>
    Private _CountryRecords As List(Of CountryRecord)
    Private _PostCodes As List(Of PostCodeQuery)
    Private _SelectedPostCode As PostCodeQuery

#End Region

#Region "Properties"
    Public ReadOnly Property SelectedPostCode As PostCodeQuery
        Get
            Return _SelectedPostCode
        End Get
    End Property
#End Region

#Region "Constructors"

    Public Sub New(ByVal CountryCode As String, ByVal CityName As String, ByVal State As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _CountryCode = CountryCode
        _CityName = CityName
        _State = State

        FillCountriesList()

        ' Runs after FillCountriesList because selecting a country value needs the combo already
        ' filled; setting it can raise SelectedIndexChanged, which loads masks and city
        ' suggestions.
        PopulateFields()

        _PostCodes = Nothing
        _SelectedPostCode = Nothing

        ValidationProvider1.AddHandlers()
    End Sub
#End Region

#Region "Methods"

    Private Sub FillCountriesList()

        Helpers.FillCountriesCombobox(cmbCountries, _CountryRecords)

    End Sub

    Public Sub PopulateFields()
        Me.cmbCountries.SelectedValue = _CountryCode
        Me.txtCity.Text = Me._CityName
        Me.txtState.Text = Me._State
    End Sub

    Private Sub bbiCancel_ItemClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bbiCancel.ItemClick
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub bbiSearch_ItemClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bbiSearch.ItemClick

        If Me.ValidateChildren Then
            ' At least one of city or state must be non-blank after trimming; for example, city "
            ' " with an empty state flags both boxes and skips the query.
            If Me.txtCity.Text.Trim = String.Empty And Me.txtState.Text.Trim = String.Empty Then
                ValidationProvider1.SetError(Me.txtCity, "Required to be filled")
                ValidationProvider1.SetError(Me.txtState, "Required to be filled")
            Else
                ' Empty error text clears any marker left from an earlier failed attempt.
                ValidationProvider1.SetError(Me.txtCity, String.Empty)
                ValidationProvider1.SetError(Me.txtState, String.Empty)
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                _PostCodes = Services.AddressService.GetPostCodes(CStr(Me.cmbCountries.SelectedValue), Me.txtCity.Text, Me.txtState.Text)
                BindResults()
                Windows.Forms.Cursor.Current = Cursors.Default
            End If

        End If
    End Sub

    Private Sub BindResults()
        Me.grdResults.DataSource = _PostCodes
        Me.grdResults.RefreshDataSource()
    End Sub

    Private Sub bbiClear_ItemClick(sender As System.Object, e As System.EventArgs) Handles bbiClear.ItemClick
        Me.cmbCountries.SelectedIndex = -1
        Me.txtCity.Text = String.Empty
        Me.txtState.Text = String.Empty
        ' Binding Nothing empties the grid along with the inputs.
        _PostCodes = Nothing
        BindResults()
    End Sub

    Private Sub bbiOK_ItemClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bbiOK.ItemClick
        SelectPostCode()
    End Sub

    Private Sub grdResults_DoubleClick(sender As Object, e As System.EventArgs) Handles grdResults.DoubleClick
        SelectPostCode()
    End Sub

    Private Sub SelectPostCode()
        ' A negative handle means no data row is focused; the dialog still returns OK with
        ' SelectedPostCode unchanged. Otherwise the row handle is used directly as the index into
        ' _PostCodes.
        Dim CurrentRow As Integer = Me.grdvResults.FocusedRowHandle
        If CurrentRow >= 0 Then
            _SelectedPostCode = _PostCodes(CurrentRow)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmbCountries_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCountries.SelectedIndexChanged
        ' Labels are hidden first so they stay hidden when no country is chosen or the country has
        ' no masks.
        Me.lblPCMask.Visible = False
        Me.lblFormat.Visible = False

        If Me.cmbCountries.SelectedIndex <> -1 Then

            Dim SelectedCountry As CountryRecord = _CountryRecords(Me.cmbCountries.SelectedIndex)
            If SelectedCountry IsNot Nothing Then
                Dim AllPCMasks As String = LookupListsService.GetAllPcMasks(SelectedCountry)
                If AllPCMasks <> String.Empty Then
                    Me.lblPCMask.Text = AllPCMasks
                    Me.lblPCMask.Visible = True
                    Me.lblFormat.Visible = True
                End If
                Helpers.FillCitiesAutoComplete(Me.txtCity, SelectedCountry.ID)
            End If
        End If


    End Sub

#End Region

End Class
