''' <summary>
''' Arc element with a centre, a radius and start and end angles in radians. Rotation passes the
''' centre to 点回転, adds the same angle to both ends, then shifts the centre by the reference point.
''' </summary>
Public Class Arc
    Inherits Element

    Public Sub New()
        _centerPoint.SetPoint(0, 0)
    End Sub

    Public Sub New(ByVal px As Double, ByVal py As Double, ByVal r As Double, ByVal srad As Double, ByVal erad As Double, ByVal clt As CaeLineType, ByVal lt As LineWidth)
        _centerPoint.SetPoint(px, py)
        _radius = r
        _startRad = srad
        _endRad = erad
        lineType = clt
        lineWidth = lt
    End Sub

    Private _centerPoint As Position
    Public ReadOnly Property CenterPoint() As Position
        Get
            Return _centerPoint
        End Get
    End Property

    Private _radius As Double
    Public ReadOnly Property radius() As Double
        Get
            Return _radius
        End Get
    End Property


    Private _startRad As Double
    Public ReadOnly Property startRad() As Double
        Get
            Return _startRad
        End Get
    End Property

    Private _endRad As Double
    Public ReadOnly Property endRad() As Double
        Get
            Return _endRad
        End Get
    End Property

    ''' <summary>
    ''' The centre goes through 点回転 before kijyun is added, so the reference point is added
    ''' afterwards rather than turned. With kijyun (10,5), the turned centre then moves +10 in X and
    ''' +5 in Y.
    ''' </summary>
    Public Overrides Sub 回転(kijyun As Position, rad As Double)
        点回転(_centerPoint, rad)
        _startRad += rad
        _endRad += rad

        _centerPoint.SetOfset(kijyun)
    End Sub

    ''' <summary>
    ''' Only the centre moves, because SetYOfset subtracts: ofsety 3 turns y 8 into 5. Radius and
    ''' angles stay as they are.
    ''' </summary>
    Public Overrides Sub ofsetY(ofsety As Double)
        _centerPoint.SetYOfset(ofsety)
    End Sub
End Class
