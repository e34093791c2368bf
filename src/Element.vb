''' <summary>
''' Element carries colour, line type and width for drawable shapes and supplies point rotation
''' helpers; its 回転, ofsetY and Drawing do nothing until a subclass overrides them. Group gathers
''' objects in groupList, and MakeArray copies them into ElemObj, while GroupEnd holds only an all
''' flag. Line keeps two endpoints and rotates both about the origin before offsetting them by a
''' reference point.
''' </summary>
Public Class Element

    Public color As CaeColor
    Public lineType As CaeLineType
    Public lineWidth As LineWidth

    Public Sub 点回転(ByRef 対象点 As Position, _
                  ByVal 角度rad As Double)
        Dim com0 As Position
        com0.SetPoint(0, 0)
        ' Rotates about the origin: with base point (0,0), the offset subtraction in the other
        ' overload changes nothing.
        Call 点回転(com0, 対象点, 角度rad)
    End Sub

    ''' <summary>
    ''' The base point is subtracted but never added back, so the result is relative to 基準点; base
    ''' (1,0), target (2,0) and angle π/2 give (0,1), not (1,1).
    ''' </summary>
    Public Sub 点回転(ByVal 基準点 As Position, _
                  ByRef 対象点 As Position, _
                  ByVal 角度rad As Double)
        Dim com1, com2 As Position

        'オフセット分を除外
        com1.px = 対象点.px - 基準点.px
        com1.py = 対象点.py - 基準点.py

        '回転
        com2.px = com1.px * Math.Cos(角度rad) - com1.py * Math.Sin(角度rad)
        com2.py = com1.px * Math.Sin(角度rad) + com1.py * Math.Cos(角度rad)

        対象点.px = com2.px
        対象点.py = com2.py
    End Sub

    Public Overridable Sub 回転(ByVal kijyun As Position, ByVal rad As Double)

    End Sub

    Public Overridable Sub ofsetY(ByVal ofset As Double)

    End Sub

    Public Overridable Sub Drawing(ByVal PictureObj As CAE2D.Picture)

    End Sub

End Class

Public Class Group
    Inherits Element

    Public groupList As List(Of Object)
    Public ElemObj() As Object
    Public myGroupObj As Object = Nothing

    Public Sub New()
        groupList = New List(Of Object)
    End Sub

    Public Sub Add(ByVal obj As Object)
        groupList.Add(obj)
    End Sub

    Public Sub MakeArray()
        ' ElemObj is a snapshot of groupList, so objects added later reach it only after this is
        ' called again.
        ElemObj = groupList.ToArray
    End Sub

End Class

Public Class GroupEnd
    Inherits Element

    Public all As Boolean = False

    Public Sub New()

    End Sub

    Public Sub New(ByVal a As Boolean)
        all = a
    End Sub

End Class
Public Class Line
    Inherits Element

    Private _startPoint As Position
    Private _endPoint As Position

    Public Sub New()
        _startPoint.SetPoint(0, 0)
        _endPoint.SetPoint(0, 0)
    End Sub

    Public Sub New(ByVal sx As Double, ByVal sy As Double, ByVal ex As Double, ByVal ey As Double, ByVal clt As CaeLineType, ByVal lt As LineWidth)
        _startPoint.SetPoint(sx, sy)
        _endPoint.SetPoint(ex, ey)
        lineType = clt
        lineWidth = lt
    End Sub

    ''' <summary>
    ''' Unlike the overload above, this sets color instead of lineWidth; the type of the fifth
    ''' argument picks the overload.
    ''' </summary>
    Public Sub New(ByVal sx As Double, ByVal sy As Double, ByVal ex As Double, ByVal ey As Double, ByVal cl As CaeColor, ByVal lt As CaeLineType)
        _startPoint.SetPoint(sx, sy)
        _endPoint.SetPoint(ex, ey)
        color = cl
        lineType = lt
    End Sub

    Public ReadOnly Property StartPoint() As Position
        Get
            Return _startPoint
        End Get
    End Property

    Public ReadOnly Property EndPoint() As Position
        Get
            Return _endPoint
        End Get
    End Property

    Public Overrides Sub 回転(ByVal kijyun As Position, ByVal rad As Double)
        ' Both endpoints turn about (0,0), not about kijyun, which is applied afterwards through
        ' SetOfset.
        Call 点回転(_startPoint, rad)
        Call 点回転(_endPoint, rad)

        _startPoint.SetOfset(kijyun)
        _endPoint.SetOfset(kijyun)

    End Sub

    Public Overrides Sub ofsetY(ByVal ofset As Double)
        _startPoint.SetYOfset(ofset)
        _endPoint.SetYOfset(ofset)
    End Sub

End Class
