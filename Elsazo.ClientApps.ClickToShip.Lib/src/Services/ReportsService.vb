' Finds and creates the report classes held in ClickToShipReports.dll in the application's base
' directory, and lists the installed printers. A report class is recognised by its
' ReportInfoAttrib attribute, which supplies its category, display name and optional page size.
' GetReportsList filters these classes by category and by the customer account or station ID in
' the settings. The ID it returns for each report is the type name, which GetReport later matches
' to create that report. Both report methods load the assembly from disk on every call.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Reflection
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports DevExpress.XtraReports.UI

Namespace Services

    Public Class ReportsService
        Public Enum ReportCategory
            WaybillForm
            EODManifest
            ItemForm
            Quotations
        End Enum

        ''' <summary>
        ''' Type names are split on underscores to decide who sees a report: three parts mean one
        ''' customer account, two parts mean one station, and one part means everyone.
        ''' </summary>
        Public Shared Function GetReportsList(Category As ReportCategory) As List(Of Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ReportRecord)
            Dim _Assembly = Assembly.LoadFrom(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ClickToShipReports.dll"))
            Dim ListOfTypes = _Assembly.GetTypes

            Dim ListOfReports As New List(Of Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ReportRecord)

            Dim ReportRecord = New ReportRecord

            For Each _Type As Type In ListOfTypes
                Dim UserDataAttributes = _Type.GetCustomAttributes(False)

                For Each UserDataAttribute In UserDataAttributes
                    If UserDataAttribute.GetType() Is GetType(ReportInfoAttrib) Then
                        Dim _ReportInfoAttrib = DirectCast(UserDataAttribute, ReportInfoAttrib)

                        ' Exit For leaves only the attribute loop, so a type in another category
                        ' is skipped and the scan moves on to the next type.
                        If _ReportInfoAttrib.Category <> Category Then
                            Exit For
                        End If

                        Dim _TypeSplit = Split(_Type.Name, "_")

                        ' With Customer_AcctNo set, a three-part name is listed only if its third
                        ' part equals the account; for example, account 123 shows Waybill_A_123
                        ' but not Waybill_A_456.
                        If SettingsService.GetSettings.Customer_AcctNo IsNot Nothing AndAlso
                                SettingsService.GetSettings.Customer_AcctNo.ToString <> "" AndAlso
                                _TypeSplit.Count = 3 Then
                            If _TypeSplit(2) <> SettingsService.GetSettings.Customer_AcctNo Then
                                Exit For
                            Else
                                ListOfReports.Add(New ReportRecord With {.ID = _Type.Name, .Name = _ReportInfoAttrib.Name, .Category = _ReportInfoAttrib.Category})
                                Exit For
                            End If
                        ElseIf SettingsService.GetSettings.Station_ID IsNot Nothing AndAlso
                                SettingsService.GetSettings.Station_ID.ToString <> "" AndAlso
                                _TypeSplit.Count = 2 Then
                            ' This branch is reached for names without three parts, or when no
                            ' account is set; with Station_ID set, a two-part name is listed only
                            ' if its second part equals the station.
                            If _TypeSplit(1) <> SettingsService.GetSettings.Station_ID Then
                                Exit For
                            Else
                                ListOfReports.Add(New ReportRecord With {.ID = _Type.Name, .Name = _ReportInfoAttrib.Name, .Category = _ReportInfoAttrib.Category})
                                Exit For
                            End If
                        Else
                            ' A one-part name always reaches this branch, because both earlier
                            ' conditions need two or three parts, so generic reports appear in
                            ' every configuration; names with any other part count are dropped
                            ' here.
                            If _TypeSplit.Count <> 1 Then
                                Exit For
                            End If

                            ListOfReports.Add(New ReportRecord With {.ID = _Type.Name, .Name = _ReportInfoAttrib.Name, .Category = _ReportInfoAttrib.Category})
                            Exit For
                        End If
                    End If
                Next
            Next

            Return ListOfReports
        End Function

        Public Shared Function GetReport(ID As String) As XtraReport
            Dim ResultReport As XtraReport

            Try
                Dim _Assembly = Assembly.LoadFrom(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ClickToShipReports.dll"))
                Dim ListOfTypes = _Assembly.GetTypes

                Dim _Report As New XtraReport

                For Each _Type In ListOfTypes
                    ' The match ignores case and stops at the first type whose name equals ID; if
                    ' no type matches, the result stays Nothing.
                    If _Type.Name.Equals(ID, StringComparison.InvariantCultureIgnoreCase) Then
                        _Report = Activator.CreateInstance(_Type)

                        Dim UserDataAttributes = _Type.GetCustomAttributes(False)

                        For Each UserDataAttribute In UserDataAttributes
                            If UserDataAttribute.GetType() Is GetType(ReportInfoAttrib) Then
                                Dim _ReportInfoAttrib = DirectCast(UserDataAttribute, ReportInfoAttrib)

                                ' The page size is set only when Width and Length are both
                                ' nonzero; otherwise the report keeps its own size.
                                If _ReportInfoAttrib.Width <> Nothing And _ReportInfoAttrib.Length <> Nothing Then
                                    _Report.PageSize = New Size(_ReportInfoAttrib.Width, _ReportInfoAttrib.Length)
                                End If
                            End If
                        Next

                        ResultReport = _Report

                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' Any failure, such as the DLL not loading or the type not being creatable,
                ' returns Nothing instead of throwing.
                ResultReport = Nothing
            End Try

            Return ResultReport
        End Function

        Public Shared Function GetPrinterList() As List(Of String)
            Dim res As List(Of String)

            Try
                ' If the installed printer names cannot be read, the method returns an empty list
                ' instead of failing.
                res = PrinterSettings.InstalledPrinters.Cast(Of String).ToList
            Catch ex As Exception
                res = New List(Of String)
            End Try

            Return res
        End Function

    End Class

End Namespace
