' A dialog that stores a quotation record handed in by the caller after copying the trimmed
' comments text into its header, optionally previews a printable report for it, and then closes
' with OK. The caller must set FullQuotationRecord before Save is clicked or Reference is read.
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports ClickToShipDBs
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI

Public Class frmQuotationsAdd

#Region " Form level variables "

    ''' <summary>
    ''' Must be assigned before Save is clicked or Reference is read, since both use its
    ''' QuoteHeader.
    ''' </summary>
    Private _FullQuotationRecord As FullQuotationRecord = Nothing
    ''' <summary>
    ''' When True, Save opens a print preview of the saved quotation.
    ''' </summary>
    Private _GenerateQuotationReport As Boolean = False

#End Region

#Region " Public properties "


    Public WriteOnly Property FullQuotationRecord As FullQuotationRecord
        Set(ByVal value As FullQuotationRecord)
            _FullQuotationRecord = value
        End Set
    End Property


    Public WriteOnly Property GenerateQuotationReport As Boolean
        Set(ByVal value As Boolean)
            _GenerateQuotationReport = value
        End Set
    End Property


    Public ReadOnly Property Reference As String
        Get
            Return _FullQuotationRecord.QuoteHeader.Reference
        End Get
    End Property

#End Region

#Region " Form event handlers "


    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                       Handles btnSave.Click
        _FullQuotationRecord.QuoteHeader.Comments = Me.txtComments.Text.Trim                'assign comments to header object so as to persist to the db
        QuotesService.Save(_FullQuotationRecord)
        If _GenerateQuotationReport = True Then
            ' Fetched after Save, by the header ID, so the preview is built from the saved
            ' quotation.
            Dim report As XtraReport = QuotesService.GetQuotationReport(_FullQuotationRecord.QuoteHeader.ID)
            ' open a print preview of the report
            report.ShowPreviewDialog()
        End If
        ' Set only after the modal preview is dismissed, so the form closes after the preview.
        Me.DialogResult = DialogResult.OK
    End Sub


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                     Handles btnCancel.Click

        ' Closes the modal form without saving or changing the record's comments.
        Me.DialogResult = DialogResult.Cancel
    End Sub

#End Region

End Class
