' Groups a template record with its detail and condition lists. The parameterless constructor
' starts with an empty template and empty lists, so callers can add to them straight away; the
' other constructor stores the given objects as passed.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Namespace BusinessEntities
Public Class FullTemplateRecord

#Region "Constructors"

    Public Sub New()
        _Template = New TemplateRecord
        _Details = New List(Of TemplateDetailRecord)
        _Conditions = New List(Of TemplateConditionRecord)
    End Sub

    Public Sub New(Template As TemplateRecord, Details As List(Of TemplateDetailRecord), Conditions As List(Of TemplateConditionRecord))
        _Template = Template
        _Details = Details
        _Conditions = Conditions
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' The Nothing initializers run before either constructor body, which then sets these
    ''' auto-properties' backing fields, so the constructor values are what remain.
    ''' </summary>
    Public Property Template() As TemplateRecord = Nothing

    Public Property Details() As List(Of TemplateDetailRecord) = Nothing

    Public Property Conditions() As List(Of TemplateConditionRecord) = Nothing

#End Region

End Class
End Namespace
