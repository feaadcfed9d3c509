' Describes one package line: piece count, dimensions, volume and weights. Setters keep the raw
' value, while getters round it to two decimals, so reads never show more precision even though
' the stored value stays exact. ChargeableWeight compares the rounded gross and volumetric weights
' and takes the larger.
Namespace BusinessEntities
Public Class ItemRecord

#Region "Constructors"

    ''' <summary>
    ''' A new item counts as one piece, with every measure zero.
    ''' </summary>
    Public Sub New()
        Me.Pieces = 1
        Me.Length = 0
        Me.Width = 0
        Me.Height = 0
        Me.Volume = 0
        Me.GrossWeight = 0
        Me.VolumetricWeight = 0
    End Sub

#End Region

#Region "Properties"

    Public Property Pieces() As Integer

    ''' <summary>
    ''' Math.Round with no mode rounds midpoints to even, so a stored 0.125 reads back as 0.12 and
    ''' 0.375 as 0.38. The same applies to every rounded property below.
    ''' </summary>
    Public Property Length() As Double
        Get
            Return Math.Round(_Length, 2)
        End Get
        Set(ByVal value As Double)
            _Length = value
        End Set
    End Property
    Private _Length As Double

    Public Property Width() As Double
        Get
            Return Math.Round(_Width, 2)
        End Get
        Set(ByVal value As Double)
            _Width = value
        End Set
    End Property
    Private _Width As Double

    Public Property Height() As Double
        Get
            Return Math.Round(_Height, 2)
        End Get
        Set(ByVal value As Double)
            _Height = value
        End Set
    End Property
    Private _Height As Double

    Public Property Volume() As Double
        Get
            Return Math.Round(_Volume, 2)
        End Get
        Set(ByVal value As Double)
            _Volume = value
        End Set
    End Property
    Private _Volume As Double

    Public Property GrossWeight() As Double
        Get
            Return Math.Round(_GrossWeight, 2)
        End Get
        Set(ByVal value As Double)
            _GrossWeight = value
        End Set
    End Property
    Private _GrossWeight As Double

    Public Property VolumetricWeight() As Double
        Get
            Return Math.Round(_VolumetricWeight, 2)
        End Get
        Set(ByVal value As Double)
            _VolumetricWeight = value
        End Set
    End Property
    Private _VolumetricWeight As Double


    ''' <summary>
    ''' For example, gross 12.5 and volumetric 18.04 give 18.04; on a tie the volumetric value is
    ''' returned, which is the same number. Nothing in this class derives VolumetricWeight from the
    ''' dimensions, so a caller must set it.
    ''' </summary>
    Public ReadOnly Property ChargeableWeight() As Double
        Get
            If GrossWeight > VolumetricWeight Then Return GrossWeight
            Return VolumetricWeight
        End Get
    End Property

#End Region

End Class
End Namespace
