' Reads, saves and deletes quotations, each one a header record with its detail lines, through
' DBMain, and builds the A4 quotation report. Loading by ID and loading by reference both go
' through one private routine. That routine returns Nothing unless it finds the header and at
' least one detail, and it replaces the country codes with country names. Saving and deleting each
' run inside one DBMain transaction, which is committed at the end.
Imports Elsazo.ClientApps.ClickToShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework
Imports DevExpress.XtraReports.UI

Namespace Services

    Public Class QuotesService
        Public Shared Function GetOne(ID As Integer) As FullQuotationRecord
            Return GetOneQuotation(ID, String.Empty)
        End Function

        Public Shared Function GetOne(Reference As String) As FullQuotationRecord
            Return GetOneQuotation(0, Reference)
        End Function

        ''' <summary>
        ''' An ID of 0 selects lookup by Reference, which is why GetOne(Reference) passes 0; with a
        ''' nonzero ID the reference argument is ignored.
        ''' </summary>
        Private Shared Function GetOneQuotation(ID As Integer, Reference As String) As FullQuotationRecord
            Dim _FullQuotationRecord As FullQuotationRecord = Nothing

            Using _DBMain As New DBs.DBMain
                Dim _QuoteHeaderRecord As QuoteHeaderRecord = Nothing

                ' For an Integer, Nothing compares as 0, so ID 0 falls through to the reference
                ' search, which takes the first header whose Reference matches.
                If ID <> Nothing Then
                    _QuoteHeaderRecord = _DBMain.DB.SelectByKey(Of QuoteHeaderRecord)(ID)
                Else
                    _QuoteHeaderRecord = _DBMain.DB.SelectAll(Of QuoteHeaderRecord)(New SearchOptions("Reference", Reference)).FirstOrDefault
                End If

                If _QuoteHeaderRecord IsNot Nothing Then
                    Dim _QuoteDetailRecords = _DBMain.DB.SelectAll(Of QuoteDetailRecord)(New SearchOptions("QuoteHeaderID", _QuoteHeaderRecord.ID))

                    ' A header with no detail lines yields Nothing, the same result as a missing
                    ' header.
                    If _QuoteDetailRecords IsNot Nothing AndAlso _QuoteDetailRecords.Count > 0 Then
                        _FullQuotationRecord = New FullQuotationRecord(_QuoteHeaderRecord, _QuoteDetailRecords)
                    End If

                    If _FullQuotationRecord IsNot Nothing Then
                        ' The returned header's OriginCountry and DestinationCountry change from
                        ' codes to names; a code with no matching country record is left
                        ' unchanged.
                        Dim _OriginCountry = LookupListsService.GetByCountryCodeCountryRecord(_FullQuotationRecord.QuoteHeader.OriginCountry)
                        Dim _DestinationCountry = LookupListsService.GetByCountryCodeCountryRecord(_FullQuotationRecord.QuoteHeader.DestinationCountry)

                        If _OriginCountry IsNot Nothing Then
                            _FullQuotationRecord.QuoteHeader.OriginCountry = _OriginCountry.Country_Name
                        End If

                        If _DestinationCountry IsNot Nothing Then
                            _FullQuotationRecord.QuoteHeader.DestinationCountry = _DestinationCountry.Country_Name
                        End If
                    End If

                End If
            End Using

            Return _FullQuotationRecord
        End Function

        ''' <summary>
        ''' SearchOptions goes straight to the database layer; only headers come back, without
        ''' details or country names.
        ''' </summary>
        Public Shared Function GetAll(SearchOptions As SearchOptions) As List(Of QuoteHeaderRecord)
            Dim _QuoteHeaderRecords As List(Of QuoteHeaderRecord)

            Using _DBkm As New DBs.DBMain
                _QuoteHeaderRecords = _DBkm.DB.SelectAll(Of QuoteHeaderRecord)(SearchOptions)
            End Using

            Return _QuoteHeaderRecords
        End Function

        Public Shared Sub Save(ByRef FullQuotationRecord As FullQuotationRecord)
            ' The account is read before the transaction opens; its Entity and Number form the
            ' start of the new reference.
            Dim _AccountRecord = AccountService.GetByNumberAccountRecord(FullQuotationRecord.QuoteHeader.AccountNumber)

            Using _DBMain As New DBMain(True)
                Dim _QuoteHeaderRecord = FullQuotationRecord.QuoteHeader
                ' Any existing Reference is overwritten; for example, entity E and account 100
                ' give E/100/ followed by the current local time formatted as yyyyMMddHHmmss.
                _QuoteHeaderRecord.Reference = String.Format("{0}/{1}/{2}", _AccountRecord.Entity, _AccountRecord.Number, DateTime.Now.ToString("yyyyMMddHHmmss"))
                _DBMain.DB.Add(_QuoteHeaderRecord)

                ' Each detail takes the header's ID as read after Add, so the header must be added
                ' before its details.
                For Each _QuoteDetailRecord In FullQuotationRecord.QuoteDetails
                    _QuoteDetailRecord.QuoteHeaderID = _QuoteHeaderRecord.ID
                    _DBMain.DB.Add(_QuoteDetailRecord)
                Next

                ' Nothing is committed until this call; an exception before it leaves the Using
                ' block without reaching it.
                _DBMain.DB.CompleteTransaction()
            End Using
        End Sub

        Public Shared Sub DeleteAll(IDs As List(Of Integer))
            Using _DBMain As New DBMain(True)
                For Each ID In IDs
                    ' Details are removed before their header, and all IDs share one transaction
                    ' that is committed after the loop.
                    _DBMain.DB.DeleteAll(Of QuoteDetailRecord)(New SearchOptions("QuoteHeaderID", ID))
                    _DBMain.DB.Delete(Of QuoteHeaderRecord)(ID)
                Next

                _DBMain.DB.CompleteTransaction()
            End Using
        End Sub


        Public Shared Function GetQuotationReport(ID As Integer) As XtraReport
            Dim _Report = ReportsService.GetReport("QuotationA4")
            Dim _QuoteDetailRecord = GetOne(ID)

            ' The report's DataSource is a one-item list holding the record returned by GetOne.
            Dim _QuoteDetailRecords As New List(Of FullQuotationRecord)
            _QuoteDetailRecords.Add(_QuoteDetailRecord)

            _Report.DataSource = _QuoteDetailRecords

            Return _Report
        End Function

    End Class

End Namespace
