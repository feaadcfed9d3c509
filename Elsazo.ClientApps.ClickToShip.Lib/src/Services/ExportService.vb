' Reads and maintains export definitions in the main database and hands the actual export to a
' plugin class. Export types and field definitions are only looked up. A template is stored as one
' header record plus ordered detail rows, and GetFullExportTemplate and SaveFullExportTemplate
' read and write both together as a FullExportTemplateRecord. ExportData uses the template's
' export type to find an exporter class by name through reflection, then passes it the IDs, the
' template and the column headers. Writing methods open DBMain with True and end with
' CompleteTransaction, while reading methods open it with False.
Imports System.IO
Imports System.Reflection
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.Lib.Framework

Namespace Services
    Public Class ExportService

#Region "Service Methods"

#Region "ExportType"

        ''' <summary>
        ''' A missing SearchOptions becomes a default one, as in the other search methods here.
        ''' </summary>
        Public Shared Function SearchExportTypes(SearchOptions As SearchOptions) As List(Of ExportTypeRecord)

            Using db As New DBMain(False)
                If SearchOptions Is Nothing Then SearchOptions = New SearchOptions

                Return db.DB.SelectAll(Of ExportTypeRecord)(SearchOptions)
            End Using

        End Function

        Public Shared Function SearchExportFieldDefinitions(SearchOptions As SearchOptions) As List(Of ExportFieldDefinitionRecord)

            Using db As New DBMain(False)
                If SearchOptions Is Nothing Then SearchOptions = New SearchOptions

                Return db.DB.SelectAll(Of ExportFieldDefinitionRecord)(SearchOptions)
            End Using

        End Function

#End Region

#Region "ExportTemplate"
        Public Shared Function SearchExportTemplates(SearchOptions As SearchOptions) As List(Of ExportTemplateRecord)

            Using db As New DBMain(False)
                If SearchOptions Is Nothing Then SearchOptions = New SearchOptions

                Return db.DB.SelectAll(Of ExportTemplateRecord)(SearchOptions)
            End Using

        End Function

        ''' <summary>
        ''' Returns Nothing when no template has this ID. Otherwise the details come back sorted by
        ''' FieldOrder, so columns keep their saved order.
        ''' </summary>
        Public Shared Function GetFullExportTemplate(ID As Int32) As FullExportTemplateRecord

            Dim fet As FullExportTemplateRecord = Nothing
            Using db As New DBMain(False)
                Dim template As ExportTemplateRecord = db.DB.SelectByKey(Of ExportTemplateRecord)(ID)

                If template IsNot Nothing Then
                    Dim searchOptions As New SearchOptions("ExportTemplateID", ID)
                    searchOptions.OrderOptions.Add(New OrderByOptions("FieldOrder", OrderByOptions.Order.Ascending))
                    Dim details As List(Of ExportTemplateDetailRecord) = db.DB.SelectAll(Of ExportTemplateDetailRecord)(searchOptions)

                    fet = New FullExportTemplateRecord() With {
                        .Details = details,
                        .Template = template
                    }

                End If

            End Using

            Return fet

        End Function

        ''' <summary>
        ''' Saves by replacement. For an existing template every old detail row is deleted and the
        ''' given details are inserted again, so details left out of the list disappear.
        ''' </summary>
        Public Shared Sub SaveFullExportTemplate(FullExportTemplateRecord As FullExportTemplateRecord)
            Using db As New DBMain(True)
                If FullExportTemplateRecord.Template.ID <> 0 Then
                    db.DB.DeleteAll(Of ExportTemplateDetailRecord)(New SearchOptions("ExportTemplateID", FullExportTemplateRecord.Template.ID))
                    db.DB.Update(FullExportTemplateRecord.Template)
                Else
                    ' The details below read Template.ID after this Add, so the new key has to be
                    ' on the record by then.
                    db.DB.Add(FullExportTemplateRecord.Template)
                End If

                For Each detail As ExportTemplateDetailRecord In FullExportTemplateRecord.Details
                    ' Resetting ID makes each detail insert as a new row tied to this header, even
                    ' if it was loaded under another template.
                    detail.ID = 0
                    detail.ExportTemplateID = FullExportTemplateRecord.Template.ID
                    db.DB.Add(detail)
                Next

                ' Nothing is completed until here, and an exception earlier leaves
                ' CompleteTransaction uncalled.
                db.DB.CompleteTransaction()
            End Using

        End Sub

        Public Shared Sub DeleteExportTemplate(ID As Int32)
            Using db As New DBMain(True)
                ' Detail rows are removed first, before the header they refer to.
                db.DB.DeleteAll(Of ExportTemplateDetailRecord)(New SearchOptions("ExportTemplateID", ID))
                db.DB.Delete(Of ExportTemplateRecord)(ID)

                db.DB.CompleteTransaction()
            End Using

        End Sub


        ''' <summary>
        ''' Tells whether another saved template already uses this name for this export type. The
        ''' record being edited is excluded: checking ID 5 named Daily ignores template 5 itself. A
        ''' new template passes 0, which no row can have under the second filter.
        ''' </summary>
        Public Shared Function ExportTemplateExists(ID As Integer, Name As String, ExportType As ExportTypeEnum) As Boolean

            Using db As New DBMain(False)

                Dim options As New SearchOptions

                options.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.NotEqualsTo, ID))
                options.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.NotEqualsTo, 0))
                options.FilterOptions.Add(New FilterByOptions("Name", FilterByOptions.FilterOperatorOptions.EqualsTo, Name))
                options.FilterOptions.Add(New FilterByOptions("ExportTypeID", FilterByOptions.FilterOperatorOptions.EqualsTo, CInt(ExportType)))

                Return db.DB.SelectAll(Of ExportTemplateRecord)(options).Count > 0

            End Using

        End Function


        ''' <summary>
        ''' Probes the path by writing Test to it and deleting the file on success, so a file
        ''' already there is overwritten and then removed. Any exception counts as not writable.
        ''' </summary>
        Public Shared Function CanWriteToFile(FileLocation As String) As Boolean
            Dim bRes As Boolean = True

            Try
                File.WriteAllText(FileLocation, "Test")
            Catch ex As Exception
                bRes = False
            Finally
                If bRes Then
                    File.Delete(FileLocation)
                End If
            End Try

            Return bRes

        End Function

#End Region

#End Region

#Region "Manage Exports"

        Public Shared Sub ExportData(IDs As List(Of Int32), FullExportTemplateRecord As FullExportTemplateRecord, ByVal ColumnsHeaders As List(Of Tuple(Of Int32, String)))

            ' SingleOrDefault gives Nothing when no type has this ID and throws if more than one
            ' does.
            Dim ctExportType As ExportTypeRecord = SearchExportTypes(New SearchOptions("ID", FullExportTemplateRecord.Template.ExportTypeID)).SingleOrDefault

            If ctExportType Is Nothing Then Exit Sub

            Dim LibAssembly As Assembly = Assembly.Load("ClickToShipLib")
            ' The exporter is the first type in the ClickToShipLib assembly whose short name
            ' equals ExporterClassName, and First throws if none matches.
            Dim classType = LibAssembly.GetTypes.First(Function(x) x.Name = ctExportType.ExporterClassName)

            ' The class needs a public parameterless constructor and must implement IExportPlugin,
            ' or creation or the conversion fails.
            Dim exportClass As IExportPlugin = Activator.CreateInstance(classType)

            exportClass.ExportData(IDs, FullExportTemplateRecord, ColumnsHeaders)

        End Sub

#End Region

    End Class
End Namespace
