' A modal picker that loads address book records from the service, optionally only shipper
' addresses, narrows them to one account when an account number was given, and binds them to a
' grid. Typing in the search box re-filters that loaded list in memory without another service
' call. Double-click, Enter or the OK item store the focused row and close with OK. Callers must
' set ShowShipperAddressesOnly and AccountNumber before the form loads, because Load reads them
' only once, then read SelectedAddressBook after the dialog closes.
Imports System.Collections.Generic
Public Class frmAddressBookSelection

    Private _AddressBookRecords As List(Of [Lib].BusinessEntities.AddressBookFlatRecord)
    Private _SelectedAddressBook As [Lib].BusinessEntities.AddressBookFlatRecord
    Private _ShowShipperAddressesOnly As Boolean = False
    Private _AccountNumber As String = String.Empty

    Public WriteOnly Property ShowShipperAddressesOnly As Boolean
        Set(value As Boolean)
            _ShowShipperAddressesOnly = value
        End Set
    End Property

    Public WriteOnly Property AccountNumber As String
        Set(value As String)
            _AccountNumber = value
        End Set
    End Property

    Public ReadOnly Property SelectedAddressBook As [Lib].BusinessEntities.AddressBookFlatRecord
        Get
            Return _SelectedAddressBook
        End Get
    End Property

    Private Sub frmAddressBookSelection_Load(sender As Object, e As EventArgs) Handles Me.Load
        _AddressBookRecords = [Lib].Services.AddressBookService.GetAllAddressBookSelectorRecords(_ShowShipperAddressesOnly)

        ' An empty account number means no account filter. Otherwise only records whose
        ' AccountNumber equals it exactly, case included, are kept.
        If Not String.IsNullOrEmpty(_AccountNumber) Then
            _AddressBookRecords = _AddressBookRecords.Where(Function(Record) Record.AccountNumber = _AccountNumber).ToList
        End If

        grdResults.DataSource = _AddressBookRecords
        grdResults.RefreshDataSource()
    End Sub

    Private Sub txtSearchCriteria_TextChanged(sender As Object, e As EventArgs) Handles txtSearchCriteria.TextChanged
        ' Upper-casing both sides makes the match case-insensitive, so " acme " becomes "ACME" and
        ' matches a company "Acme Ltd". Text that is only whitespace trims to empty and restores
        ' the full list.
        Dim SearchText As String = txtSearchCriteria.Text.ToUpper.Trim()
        If SearchText <> String.Empty Then
            Dim FilteredResults As List(Of [Lib].BusinessEntities.AddressBookFlatRecord)
            ' Filtering always starts from the full loaded list, so deleting characters widens the
            ' results again. A record matches if any of the eight fields contains the text. Each
            ' field is checked for null or empty before ToUpper, so the non-short-circuit Or never
            ' calls ToUpper on Nothing.
            FilteredResults = _AddressBookRecords.Where(Function(Record) _
                                                            (Not String.IsNullOrEmpty(Record.CompanyName) AndAlso Record.CompanyName.ToUpper.Contains(SearchText)) Or
                                                            (Not String.IsNullOrEmpty(Record.ContactName) AndAlso Record.ContactName.ToUpper.Contains(SearchText)) Or
                                                            (Not String.IsNullOrEmpty(Record.DepartmentName) AndAlso Record.DepartmentName.ToUpper.Contains(SearchText)) Or
                                                            (Not String.IsNullOrEmpty(Record.Reference) AndAlso Record.Reference.ToUpper.Contains(SearchText)) Or
                                                            (Not String.IsNullOrEmpty(Record.Telephone) AndAlso Record.Telephone.ToUpper.Contains(SearchText)) Or
                                                            (Not String.IsNullOrEmpty(Record.ContactPhone) AndAlso Record.ContactPhone.ToUpper.Contains(SearchText)) Or
                                                            (Not String.IsNullOrEmpty(Record.City) AndAlso Record.City.ToUpper.Contains(SearchText)) Or
                                                            (Not String.IsNullOrEmpty(Record.Country_Name) AndAlso Record.Country_Name.ToUpper.Contains(SearchText))).ToList
            grdResults.DataSource = FilteredResults
        Else
            grdResults.DataSource = _AddressBookRecords
        End If
        grdResults.RefreshDataSource()
    End Sub

    Private Sub SelectAddress()
        ' With no focused row, for example when a search matches nothing, the form stays open and
        ' the selection is unchanged.
        If grdvResults.GetFocusedRow IsNot Nothing Then
            _SelectedAddressBook = CType(grdvResults.GetFocusedRow, [Lib].BusinessEntities.AddressBookFlatRecord)
            ' ShowDialog callers see OK only through this path, which tells them
            ' SelectedAddressBook was set.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub grdvResults_DoubleClick(sender As Object, e As EventArgs) Handles grdvResults.DoubleClick
        SelectAddress()
    End Sub

    Private Sub grdvResults_KeyDown(sender As Object, e As KeyEventArgs) Handles grdvResults.KeyDown
        If e.KeyCode = Keys.Enter Then
            SelectAddress()
        End If
    End Sub

    Private Sub btnGo_Click(sender As Object, e As EventArgs) Handles bbiOK.ItemClick
        SelectAddress()
    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles bbiCancel.ItemClick
        ' Closing here never sets OK, so SelectedAddressBook keeps whatever value it had.
        Me.Close()
    End Sub
    
End Class
