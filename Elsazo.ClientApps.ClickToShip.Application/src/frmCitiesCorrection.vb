' Groups the waybills passed in through Waybills by recipient country and city, showing one grid
' row per pair so the user can pick a valid city name for each. Waybills must be set before the
' form loads, because Load reads it. OK is blocked until every row has a chosen name. OK then
' marks all rows as user defined and hands them to a progress form that saves them, along with the
' waybill count and the add-to-directory choice.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmCitiesCorrection

    Private _Waybills As List(Of WaybillRecord) = Nothing

    Public WriteOnly Property Waybills As List(Of WaybillRecord)
        Set(ByVal value As List(Of WaybillRecord))
            _Waybills = value
        End Set
    End Property

    Private _Cities As List(Of CityCorrectionRecordView) = Nothing

    Private Sub frmCitiesCorrection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _Cities = New List(Of CityCorrectionRecordView)

        ' Country and city are joined with an uncommon separator so the key can be split back. For
        ' example, "DE" and "Berlin" give the key "DE ||!!@@## Berlin", which splits into "DE" and
        ' "Berlin".
        For Each RecordCountry_City In _Waybills.GroupBy(Function(Record) Record.Rcpt_Country & " ||!!@@## " & Record.Rcpt_City)
            Dim CityCorrectionRecordView As New CityCorrectionRecordView

            ' Empty parts are kept, so index 1 exists even when the country or the city is
            ' empty.
            Dim CountryCode_CityName() As String = RecordCountry_City.Key.Split(New String() {" ||!!@@## "}, StringSplitOptions.None)

            CityCorrectionRecordView.CountryCode = CountryCode_CityName(0)
            CityCorrectionRecordView.InvalidCityName = CountryCode_CityName(1)
            ' Starting empty means validation fails until the user picks a name for this row.
            CityCorrectionRecordView.ValidCityName = String.Empty

            CityCorrectionRecordView.Waybills = RecordCountry_City.ToList

            _Cities.Add(CityCorrectionRecordView)
        Next

        grdCities.DataSource = _Cities
        grdCities.RefreshDataSource()

        ValidationProvider1.AddHandlers()
    End Sub

    Dim repCities As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = Nothing

    ''' <summary>
    ''' Builds a new lookup editor each time a cell asks for one, filled with the city names for
    ''' that row's country.
    ''' </summary>
    Private Sub grdvCities_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles grdvCities.CustomRowCellEdit
        Dim CityRecord As CityCorrection = grdvCities.GetRow(e.RowHandle)

        If CityRecord Is Nothing Then Return

        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender

        repCities = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit

        ' The lookup follows the column's visible position, so reordering or hiding columns
        ' changes which column gets it.
        Select Case e.Column.VisibleIndex
            Case 2
                Dim Cities As String() = AddressService.GetCitiesNames(LookupListsService.GetByCountryCodeCountryRecord(CityRecord.CountryCode).ID, True)

                repCities.Name = "repCitites_" & CityRecord.CountryCode
                repCities.DataSource = Cities

                e.RepositoryItem = repCities
        End Select
    End Sub

    ''' <summary>
    ''' Stops at the first row without a chosen name, sets the error and cancels, which makes
    ''' ValidateChildren in bbiOk return False.
    ''' </summary>
    Private Sub grdCities_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles grdCities.Validating
        For Each Record In _Cities
            If String.IsNullOrEmpty(Record.ValidCityName) Then
                ValidationProvider1.SetError(grdCities, ResourcesHelper.InvalidCitiesToBeFixedMessage)
                e.Cancel = True
                Return
            End If
        Next

    End Sub

    Private Sub bbiOk_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOk.ItemClick
        If Not Me.ValidateChildren Then Return

        _Cities.ForEach(Sub(City) City.Type = [Lib].Enums.CityCorrectionType.UserDefined)

        Using frmProgress As New Elsazo.ClientApps.ClickToShip.Application.frmSaveCorrectedCitiesProgress(Me, _Cities, _Waybills.Count, chkbAddToDirectory.Checked)
            ' DialogResult becomes OK only when saving reports success, but the form closes in
            ' either case.
            If frmProgress.Execute(True) Then
                Me.DialogResult = DialogResult.OK
            End If
        End Using

        Me.Close()
    End Sub

    Private Sub bbiCancel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub
End Class
