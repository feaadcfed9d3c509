' Holds summed totals across items: pieces, volume, and gross, volumetric and chargeable weight.
' All start at zero, and nothing here adds them up, so callers accumulate the values themselves.
Namespace BusinessEntities
Public Class ItemsTotalsRecord

#Region "Constructors"

    Public Sub New()
        Me.TotalPieces = 0
        Me.TotalVolume = 0
        Me.TotalGrossWeight = 0
        Me.TotalVolumetricWeight = 0
        Me.TotalChargeableWeight = 0
    End Sub

#End Region

#Region "Properties"

    Public Property TotalPieces() As Integer

    Public Property TotalVolume() As Double

    Public Property TotalGrossWeight() As Double

    Public Property TotalVolumetricWeight() As Double

    Public Property TotalChargeableWeight() As Double

#End Region

End Class
End Namespace
