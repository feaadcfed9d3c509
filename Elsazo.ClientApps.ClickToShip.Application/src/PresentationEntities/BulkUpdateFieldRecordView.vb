Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.Enums

Namespace PresentationEntities
''' <summary>
''' Extends a bulk update field record with a value holder for presentation.
''' </summary>
Public Class BulkUpdateFieldRecordView
    Inherits BulkUpdateFieldRecord

#Region "Fields"

    ''' <summary>
    ''' Typed as Object so that a value of any field type can be held, and callers cast it as
    ''' needed.
    ''' </summary>
    Private _Value As Object

#End Region

#Region "Properties"

    Public Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal value As Object)
            _Value = value
        End Set
    End Property


#End Region


End Class
End Namespace
