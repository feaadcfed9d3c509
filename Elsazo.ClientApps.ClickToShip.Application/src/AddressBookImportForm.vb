#Region " Imports statements "

Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Utilities

#End Region

''' <summary>
''' Subclasses <see cref="BaseImportForm"/> for the purpose of importing address book records.
''' </summary>
''' <note>
''' WE ARE CURRENTLY ONLY SUPPORTING IMPORTING OF ADDRESS BOOK RECORDS INTO THE CLIENT ENTITY TYPE.
''' </note>
Partial Public Class AddressBookImportForm
    Inherits BaseImportForm

    Public Sub New()
        MyBase.New(2, False)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Subclasses need to implement this method to import the data from the data table to the application database.
    ''' </summary>
    ''' <param name="DataTable">A data table containing the data to be imported.</param>
    ''' <param name="ImportFieldDefinitionExtendedRecords">Contains the import field definitions as specified by the user, well as the value to use as the default (or constant) value for a field.</param>
    ''' <param name="BatchName">Identifies the batch for the imported records</param>
    ''' <param name="ImportResultRecords">OUTPUT parameter: The method should return the data regarding the outcome of the process of importing the records.</param>
    ''' <returns>Returns FALSE (zero) if there is no error; otherwise, it returns TRUE.</returns>
    Protected Overrides Function DoImport(ByVal DataTable As DataTable, ByVal ImportFieldDefinitionExtendedRecords As List(Of ImportFieldDefinitionExtendedRecord), ByVal BatchName As String, ByRef ImportResultRecords As List(Of ImportResultRecord)) As Boolean
        Dim res As Boolean = False
        Using frm As New frmImportAddressBookProgress(Me, DataTable, ImportFieldDefinitionExtendedRecords)
            ' The progress dialog gets the table and field definitions but not BatchName, so the
            ' batch name plays no part in this import. The return value is whatever Execute
            ' reports.
            res = frm.Execute(True)
            ' The results are read inside the Using block, before the dialog is disposed. They are
            ' copied whether or not Execute succeeded.
            ImportResultRecords = frm.ImportResultRecords
        End Using
        Return res
    End Function

End Class
