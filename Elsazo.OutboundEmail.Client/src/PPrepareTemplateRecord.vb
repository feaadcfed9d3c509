''' <summary>
''' Builds a new TemplateData from the one the caller supplied by copying its Guid, Parameters,
''' XMLData and TemplateType in Process. The result is read through the TemplateData property after
''' Execute and is Nothing before that. The sending classes pass this new object to the service
''' rather than the caller's instance, and Validate performs no checks.
''' </summary>
Friend Class PPrepareTemplateRecord
    Inherits Elsazo.Core.BaseProcess

    Friend Sub New(ByVal ClientTemplateData As Contracts.TemplateData)
        _ClientTemplateData = ClientTemplateData
    End Sub

    Friend ReadOnly Property TemplateData As Contracts.TemplateData
        Get
            Return _TemplateData
        End Get
    End Property

    Private _ClientTemplateData As Contracts.TemplateData = Nothing
    Private _TemplateData As Contracts.TemplateData = Nothing

    Protected Overrides Sub Process()

        _TemplateData = New Contracts.TemplateData
        With _TemplateData

            .Guid = _ClientTemplateData.Guid
            .Parameters = _ClientTemplateData.Parameters
            .XMLData = _ClientTemplateData.XMLData
            .TemplateType = _ClientTemplateData.TemplateType

        End With

    End Sub

    Protected Overrides Sub Validate()

    End Sub
End Class
