Imports Elsazo.ClientApps.ClickToShip.Lib.Services

''' <summary>
''' Marks a report class of ClickToShipReports.dll for ReportsService: the name shown in the
''' reports lists, its category, and a page size (Width, Length) that replaces the report's own
''' when both are nonzero. The name-only form lists the report as a waybill form.
''' </summary>
<AttributeUsage(AttributeTargets.Class, AllowMultiple:=False)>
Public Class ReportInfoAttrib
    Inherits Attribute

    Public ReadOnly Property Name As String
    Public ReadOnly Property Category As ReportsService.ReportCategory
    Public ReadOnly Property Width As Integer
    Public ReadOnly Property Length As Integer

    Public Sub New(Name As String)
        Me.New(Name, ReportsService.ReportCategory.WaybillForm, 0, 0)
    End Sub

    Public Sub New(Name As String, Category As ReportsService.ReportCategory, Width As Integer, Length As Integer)
        _Name = Name
        _Category = Category
        _Width = Width
        _Length = Length
    End Sub

End Class
