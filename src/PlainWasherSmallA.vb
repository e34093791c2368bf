''' <summary>
''' Models a flat ring-shaped part, the one named in getScrewName, for drawing. Both constructors
''' set screwFeature to Ana and fill the size table. setSize then copies one table row into gaikeiD,
''' naikeiD and atusaT. The drawing methods turn those three fields into Line and Arc elements, and
''' each batch is wrapped in a Group/GroupEnd pair. setSize must therefore run after construction
''' and before any drawing call; until then every dimension is still 0.
''' </summary>
Public Class PlainWasherSmallA
    Inherits InternalThread

    '対辺
    Dim taikakuE As Double = 0
    '素材の厚さ
    Dim atusaT As Double = 0
    '外径(大径)
    Dim gaikeiD As Double = 0
    '内径
    Dim naikeiD As Double = 0

    'コンストラクタ
    Sub New()
        MyBase.New()
        Me.screwFeature = ScrewFeature.Ana
        Call setParameter()
    End Sub

    'コンストラクタ
    Sub New(ByVal size As Double)
        MyBase.New(size)
        Me.screwFeature = ScrewFeature.Ana
        Call setParameter()
    End Sub

    Overrides Function getScrewName() As String
        Dim str As String = "平座金-小形-A(JIS B 1256)"
        '改行
        str &= System.Environment.NewLine
        Return str
    End Function

    Private Sub setParameter()
        ' Each key in sizeList has a row below, and setSize reads the row's columns as gaikeiD,
        ' naikeiD and atusaT in that order; for example M8 gives 15, 8.4 and 1.6.
        Me.sizeList = New ArrayList From {"M1.6", "M2", "M2.5", "M3", "M4", "M5", "M6", "M8", "M10", "M12", "M14", "M16", "M20", "M24", "M30", "M36"}

        parameter.Add("M1.6", New Double() {3.5, 1.7, 0.3})
        parameter.Add("M2", New Double() {4.5, 2.2, 0.3})
        parameter.Add("M2.5", New Double() {5, 2.7, 0.5})
        parameter.Add("M3", New Double() {6, 3.2, 0.5})
        parameter.Add("M4", New Double() {8, 4.3, 0.5})

        parameter.Add("M5", New Double() {9, 5.3, 1})
        parameter.Add("M6", New Double() {11, 6.4, 1.6})
        parameter.Add("M8", New Double() {15, 8.4, 1.6})
        parameter.Add("M10", New Double() {18, 10.5, 1.6})
        parameter.Add("M12", New Double() {20, 13, 2})

        parameter.Add("M14", New Double() {24, 15, 2.5})
        parameter.Add("M16", New Double() {28, 17, 2.5})
        parameter.Add("M20", New Double() {34, 21, 3})
        parameter.Add("M24", New Double() {39, 25, 4})
        parameter.Add("M30", New Double() {50, 31, 4})
        parameter.Add("M36", New Double() {60, 37, 5})
    End Sub

    Overrides Function setSize(strSize As String) As Boolean
        Dim rtn As Boolean = False
        Dim dbl() As Double = parameter.Item(strSize)
        Dim sizeInfo() As Double = Common.SIZE.Item(strSize)
        'サイズ
        Me.sizeStr = strSize
        If dbl IsNot Nothing Then
            Me.screwSize = sizeInfo(1)
            Me.gaikeiD = dbl(0)
            Me.naikeiD = dbl(1)
            Me.atusaT = dbl(2)
            ' thickness mirrors atusaT so that the base getThickness reports the washer's
            ' thickness.
            Me.thickness = atusaT

            rtn = True
        End If

        Return rtn
    End Function

    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))
        ' The side view is a rectangle gaikeiD wide, centred on x = 0, spanning y from ofset to
        ' ofset + atusaT; for M8 with ofset 0 the corners are (-7.5, 0) and (7.5, 1.6).
        Dim halfD As Double = Me.gaikeiD / 2.0
        Dim y1 As Double = Me.ofset

        Dim a As Double = Me.atusaT
        Dim y2 As Double = a + y1

        '座標系を回転する
        Call list.Add(New Group)

        Call list.Add(New Line(-halfD, y1, halfD, y1, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        Call list.Add(New Line(-halfD, y2, halfD, y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        Call list.Add(New Line(-halfD, y1, -halfD, y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        Call list.Add(New Line(halfD, y1, halfD, y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))


        Call list.Add(New GroupEnd)
    End Sub

    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        '座標系を回転する
        Call list.Add(New Group)
        '外径
        Call list.Add(New Arc(0.0, 0.0, Me.gaikeiD / 2.0, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '内径
        If isOnly = True Then
            ' The bore circle of naikeiD is added only when isOnly is True; otherwise the top view
            ' is the outer circle alone.
            Call list.Add(New Arc(0.0, 0.0, Me.naikeiD / 2.0, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        End If

        Call list.Add(New GroupEnd)
    End Sub

    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal minD As Double, ByVal maxD As Double)
        '外接円の半径
        Dim r As Double = Me.gaikeiD / 2.0

        Dim e2 As Double
        Dim s2 As Double
        '分割数
        Dim divisionRad As Double = Math.PI / 12 * 4
        Dim c As Double = minD / 2.0

        ' divisionRad is π/3 (60°), and each of the six arcs spans ±acos(c/r) around its own
        ' centre angle, with centres 60° apart, so neighbouring arcs meet only when c/r equals cos
        ' 30°. For example, gaikeiD 15 and minD 13 give acos(6.5/7.5) ≈ 29.9°, which leaves gaps
        ' of about 0.15° between arcs. If minD exceeds gaikeiD, Math.Acos returns NaN and every
        ' angle becomes NaN.
        s2 = -Math.Acos(c / r)
        e2 = Math.Acos(c / r)

        '座標系を回転する
        Call list.Add(New Group)

        '外径
        Call list.Add(New Arc(0.0, 0.0, Me.gaikeiD / 2.0, s2, e2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        s2 += divisionRad
        e2 += divisionRad
        Call list.Add(New Arc(0.0, 0.0, Me.gaikeiD / 2.0, s2, e2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        s2 += divisionRad
        e2 += divisionRad
        Call list.Add(New Arc(0.0, 0.0, Me.gaikeiD / 2.0, s2, e2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        s2 += divisionRad
        e2 += divisionRad
        Call list.Add(New Arc(0.0, 0.0, Me.gaikeiD / 2.0, s2, e2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        s2 += divisionRad
        e2 += divisionRad
        Call list.Add(New Arc(0.0, 0.0, Me.gaikeiD / 2.0, s2, e2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        s2 += divisionRad
        e2 += divisionRad
        Call list.Add(New Arc(0.0, 0.0, Me.gaikeiD / 2.0, s2, e2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        Call list.Add(New GroupEnd)
    End Sub

    Overrides Function getDiameterMin() As Double
        ' Both getDiameterMin and getDiameterMax report gaikeiD, the circle drawn as the washer's
        ' outside.
        Return Me.gaikeiD
    End Function

    '上側から見た外径値を返す
    Overrides Function getDiameterMax() As Double
        Return Me.gaikeiD
    End Function

End Class
