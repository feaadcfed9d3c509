' A dialog for managing address book categories. It lists every stored category in a checked list,
' and a box is ticked when that category is in the list given to the constructor. Ticking and
' unticking edit that same list object directly. Adding saves a new category and reloads the list.
' Deleting removes every ticked category from storage and empties the list.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Friend Class AddressBookCatsForm


    ''' <summary>
    ''' This is the caller's selection list, shared by reference. The ticks in lstCategories mirror
    ''' its entries, matched by ID.
    ''' </summary>
    Private _addresscats As List(Of AddressBookCategoryRecord)
    ''' <summary>
    ''' Holds all stored categories in the same order as the list box items, so an item index maps
    ''' straight to an entry here.
    ''' </summary>
    Private _cats As List(Of AddressBookCategoryRecord)

    Private Sub RefreshCategories()

        _cats = [Lib].Services.AddressBookService.GetAllAddressBookCategoryRecords()

        ' The handler is detached while items are rebuilt, so setting the initial ticks does not
        ' run ItemCheck and add duplicate entries to _addresscats.
        RemoveHandler lstCategories.ItemCheck, AddressOf ItemCheck
        lstCategories.Items.Clear()
        For Each cat As AddressBookCategoryRecord In _cats
            If _addresscats.Find(Function(o As AddressBookCategoryRecord) o.ID = cat.ID) IsNot Nothing Then
                lstCategories.Items.Add(cat.Name, True)
            Else
                lstCategories.Items.Add(cat.Name, False)
            End If
        Next
        AddHandler lstCategories.ItemCheck, AddressOf ItemCheck
    End Sub

    Private Sub btnAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAdd.Click
        Dim AddCat As String = InputBox("Enter new category name.", "New Category")

        ' InputBox returns an empty string on cancel or blank input, so in that case nothing is
        ' saved.
        If AddCat <> "" Then
            Dim nCat As New AddressBookCategoryRecord()
            nCat.Name = AddCat
            [Lib].Services.AddressBookService.SaveAddressBookCategoryRecord(nCat)
            Me.RefreshCategories()
        End If

    End Sub

    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDel.Click

        Dim i As Integer = 0
        ' Only the ticked categories are deleted. With nothing ticked, the loop body never runs.
        For i = 0 To _addresscats.Count - 1
            [Lib].Services.AddressBookService.DeleteAddressBookCategoryRecord(_addresscats.Item(i))
        Next
        _addresscats.Clear()
        Me.RefreshCategories()

    End Sub


    Private Sub ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs)

        ' NewValue is the state the item is about to take. Unticking removes the entry whose ID
        ' matches the category at that index.
        If eventArgs.NewValue = CheckState.Checked Then
            _addresscats.Add(_cats.Item(eventArgs.Index))
        Else
            Dim c As AddressBookCategoryRecord = _addresscats.Find(Function(o As AddressBookCategoryRecord) o.ID = _cats.Item(eventArgs.Index).ID)
            _addresscats.Remove(c)
        End If

    End Sub

    Sub New(ByRef AddressBookCategoryRecords As List(Of AddressBookCategoryRecord))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _addresscats = AddressBookCategoryRecords
        ' This must run after _addresscats is assigned, because RefreshCategories reads it to
        ' decide which boxes to tick.
        Me.RefreshCategories()
    End Sub

    Private Sub AddressBookCatsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
