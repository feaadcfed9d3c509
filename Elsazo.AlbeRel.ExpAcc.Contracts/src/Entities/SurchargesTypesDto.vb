' Carries three strings, a description and two codes, with no attributes, checks or links between
' them.
Namespace Entities
Public Class SurchargesTypesDto
    Private _AddChgDescription As String
    Public Property AddChgDescription() As String
        Get
            Return Me._AddChgDescription
        End Get
        Set(ByVal value As String)
            Me._AddChgDescription = value
        End Set
    End Property

    Private _AddChgCode As String
    Public Property AddChgCode() As String
        Get
            Return Me._AddChgCode
        End Get
        Set(ByVal value As String)
            Me._AddChgCode = value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from AddChgCode: setting one never changes the other, and both read Nothing until
    ''' assigned.
    ''' </summary>
    Private _ChargeCode As String
    Public Property ChargeCode() As String
        Get
            Return Me._ChargeCode
        End Get
        Set(ByVal value As String)
            Me._ChargeCode = value
        End Set
    End Property
End Class
End Namespace
