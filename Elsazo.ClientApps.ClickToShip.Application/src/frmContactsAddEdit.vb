' A dialog for adding or editing one department contact. Before showing it, the caller sets
' Departments and, optionally, DepartmentContactRecord. On load, the department list goes into the
' combo, then the record's values go into the controls. Save validates the inputs, creates a
' record if none was given, and writes the trimmed values back. It then closes with OK, so the
' caller reads the result from DepartmentContactRecord.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Public Class frmContactsAddEdit
    ''' <summary>
    ''' This is also the dialog's output: Save writes into this same instance, so a record passed in
    ''' is changed even before the caller checks the result.
    ''' </summary>
    Public Property DepartmentContactRecord As DepartmentContactRecord
    Public WriteOnly Property Departments As List(Of String)
        Set(value As List(Of String))
            _Departments = value
        End Set
    End Property

    Private _Departments As List(Of String)

#Region "Form"
    Private Sub frmContactsAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillDepartments()   'always fill departments first before filling contact info.
        ValidationProvider1.AddHandlers()

        ' With no record passed in, the form opens with empty fields, which is the add case.
        If _DepartmentContactRecord Is Nothing Then Return

        If Not String.IsNullOrEmpty(_DepartmentContactRecord.Dept_Name) Then
            cmbShprDept.Text = _DepartmentContactRecord.Dept_Name
        End If

        txtName.Text = _DepartmentContactRecord.Dept_ContactName
        txtTitle.Text = _DepartmentContactRecord.Dept_ContactTitle
        txtTel.Text = _DepartmentContactRecord.Dept_ContactPhone
        txtExt.Text = _DepartmentContactRecord.Dept_ContactExtension
        txtEmail.Text = _DepartmentContactRecord.Dept_ContactEmail
        chkSetDefaultContact.Checked = _DepartmentContactRecord.Dept_Default
    End Sub
#End Region


#Region "Button"

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles bbiSave.ItemClick
        If Not ValidateChildren() Then Return

        If _DepartmentContactRecord Is Nothing Then _DepartmentContactRecord = New DepartmentContactRecord()

        ' If the combo is empty, Dept_Name keeps its earlier value. Typed text that is not in the
        ' list is still accepted.
        If cmbShprDept.SelectedIndex <> -1 OrElse Not String.IsNullOrEmpty(cmbShprDept.Text) Then
            _DepartmentContactRecord.Dept_Name = cmbShprDept.Text
        End If

        _DepartmentContactRecord.Dept_ContactName = txtName.Text.Trim()
        _DepartmentContactRecord.Dept_ContactTitle = txtTitle.Text.Trim()
        _DepartmentContactRecord.Dept_ContactPhone = txtTel.Text.Trim()
        _DepartmentContactRecord.Dept_ContactExtension = txtExt.Text.Trim()
        _DepartmentContactRecord.Dept_ContactEmail = txtEmail.Text.Trim()
        _DepartmentContactRecord.Dept_Default = chkSetDefaultContact.Checked

        ' Cancel never reaches these assignments, so the record stays as it was.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles bbiCancel.ItemClick
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

#End Region

#Region "Methods"

    Private Sub FillDepartments()
        cmbShprDept.Items.Clear()


        ' A null or empty list leaves the combo with no items.
        If _Departments Is Nothing OrElse _Departments.Count <= 0 Then Return

        For Each dept In _Departments
            cmbShprDept.Items.Add(dept)
        Next
    End Sub

#End Region


End Class
