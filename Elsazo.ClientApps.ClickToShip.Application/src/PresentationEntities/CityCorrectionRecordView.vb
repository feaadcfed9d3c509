Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports System.Collections.Generic

Namespace PresentationEntities
''' <summary>
''' Pairs a city correction with a list of waybill records for display.
''' </summary>
Public Class CityCorrectionRecordView
    Inherits CityCorrection

#Region "Fields"

    ''' <summary>
    ''' Starts as Nothing rather than an empty list, so callers must check for Nothing before
    ''' iterating, and the setter stores the given list reference as it is.
    ''' </summary>
    Private _Waybills As List(Of WaybillRecord) = Nothing

#End Region


#Region "Properties"

    Public Property Waybills() As List(Of WaybillRecord)
        Get
            Return _Waybills
        End Get
        Set(ByVal value As List(Of WaybillRecord))
            _Waybills = value
        End Set
    End Property

#End Region

End Class
End Namespace
