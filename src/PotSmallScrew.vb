''' <summary>
''' Models a round-headed screw with a cross recess for drawing. Size-keyed tables hold head and
''' thread dimensions, and setSize copies one row, plus pitch and diameters from Common.SIZE, into
''' fields. The drawing methods build the side profile (the head outline, then
''' MyBase.setDrawingList) and the top view (the head circle with an X) from those fields. Both
''' constructors fill every table before any lookup. The parameterless one then selects M3, while
''' the size-taking one selects nothing, leaving dimensions at 0 until setSize is called.
''' </summary>
Public Class PotSmallScrew
    Inherits MaleThread

    Dim atamaTakasa As Double    '頭の高さ
    Dim atamaKei As Double 'a
    Dim rf1 As Double 'rf1
    Dim rf2 As Double 'rf2

    Dim pich2 As Double
    Dim pich3 As Double
    Dim nejikaishiIchi As Double '小ねじで使用寸法なので仮で設定 ねじ長さ-ねじ部長さ
    Dim crossHoleLength As Double '十字穴の大きさ

    Dim nejibuNagasa1 As Double
    Dim nejibuNagasa2 As Double
    Dim nejibuNagasa3 As Double

    'コンストラクタ
    Sub New()
        MyBase.New
        setNominalDiameter()
        setFullThreadLength()
        setParameter()
        nejiNagasaIndex = 0
        ' setSize reads parameter, so it must come after setParameter.
        Me.setSize("M3")
        六角向き = Enum六角向き.向き１
    End Sub

    'コンストラクタ
    Sub New(ByVal size As Double)
        MyBase.New(size)
        setNominalDiameter()
        setFullThreadLength()
        setParameter()
        nejiNagasaIndex = 0
        '六角向き　直接設定
        六角向き = Enum六角向き.向き１
    End Sub

    Overrides Function getScrewName() As String
        Dim str As String = "JAなべ小ねじ(JIS B 1111) "
        '改行
        str &= System.Environment.NewLine
        Return str
    End Function

    Private Sub setNominalDiameter()
        Me.nominalDiameterlengthList = New ArrayList From {4, 5, 6, 8, 10, 12, 14, 16, 20, 25, 30, 35, 40, 45, 50, 55, 60}

        nominalDiameter.Add("M2", New Double() {0, 0})
        nominalDiameter.Add("M2.5", New Double() {0, 0})
        nominalDiameter.Add("M3", New Double() {0, 0})
        nominalDiameter.Add("M4", New Double() {0, 0})
        nominalDiameter.Add("M5", New Double() {45, 50})
        nominalDiameter.Add("M6", New Double() {45, 60})
        nominalDiameter.Add("M8", New Double() {45, 60})
    End Sub

    Private Sub setFullThreadLength()
        Me.fulllengthList = New ArrayList From {4, 5, 6, 8, 10, 12, 14, 16, 20, 25, 30, 35, 40, 45, 50, 55, 60}

        fullThread.Add("M2", New Double() {4, 20})
        fullThread.Add("M2.5", New Double() {5, 30})
        fullThread.Add("M3", New Double() {5, 40})
        fullThread.Add("M4", New Double() {6, 50})
        fullThread.Add("M5", New Double() {8, 50})
        fullThread.Add("M6", New Double() {8, 60})
        fullThread.Add("M8", New Double() {10, 60})
    End Sub

    Private Sub setParameter()

        '使用できるサイズ寸法の設定
        Me.sizeList = New ArrayList From {
                                         "M2", "M2.5", "M3", "M4", "M5", "M6", "M8"}

        'Dia.c1.r1.r2.g1.g2.⊿w.c2
        parameter.Add("M2", New Double() {3.5, 1.3, 4.5, 0.6, 0.6, 8.0, 2.2})
        parameter.Add("M2.5", New Double() {4.5, 1.7, 6.0, 0.8, 0.8, 12.0, 2.6})
        parameter.Add("M3", New Double() {5.5, 2.0, 7.0, 1.0, 0.6, 12.0, 3.6})
        parameter.Add("M4", New Double() {7.0, 2.6, 9.0, 1.3, 0.8, 16.0, 4.2})
        parameter.Add("M5", New Double() {9.0, 3.3, 12.0, 1.6, 0.9, 20.0, 4.9})
        parameter.Add("M6", New Double() {10.5, 3.9, 14.0, 1.9, 1.0, 25.0, 6.3})
        parameter.Add("M8", New Double() {14.0, 5.2, 18.0, 2.6, 1.2, 30.0, 7.8})

    End Sub

    '寸法指定
    Overrides Function setSize(strSize As String) As Boolean
        Dim rtn As Boolean = False
        Dim dbl() As Double = parameter.Item(strSize)
        Dim sizeInfo() As Double = Common.SIZE.Item(strSize)

        'サイズ
        Me.sizeStr = strSize
        If dbl IsNot Nothing Then
            'ピッチ
            Me.pich = sizeInfo(0)
            Me.screwSize = sizeInfo(1)
            Me.taniKei = sizeInfo(2)

            ' For M3 the row gives atamaKei 5.5, atamaTakasa 2.0, rf1 7.0, rf2 1.0, nejibuNagasa1
            ' 12.0 from column 5 and crossHoleLength 3.6 from column 6.
            Me.atamaKei = dbl(0)    '頭の直径 2.3.4
            Me.atamaTakasa = dbl(1)  '頭の高さ　1.2

            Me.rf1 = dbl(2)
            Me.rf2 = dbl(3)
            Me.nejibuNagasa1 = dbl(5)
            Me.nejibuNagasa2 = dbl(0)
            Me.nejibuNagasa3 = dbl(0)
            Me.crossHoleLength = dbl(6)  '十字穴の大きさ

            ' setInitializeLength is called only after the dimensions above are set; pich2 and
            ' pich3 hold two and three pitches.
            Me.nejiNagasa = setInitializeLength()
            Me.pich2 = Me.pich * 2
            Me.pich3 = Me.pich * 3
            Me.thickness = 0.0

            rtn = True
        End If

        Return rtn
    End Function

    '上部座標
    Overrides Sub settingNejibuNagasa(ByVal length As Double)
        'ねじ部長 nejibuNagasa
        Me.nejibuNagasa = Me.getNejibuNagasa(length)
        'ねじの開始　ねじ長さから	ねじ部長を求める
        Me.nejikaishiIchi = length - nejibuNagasa
    End Sub

    ''' <summary>
    ''' The thread length is picked by band: ≤125 gives nejibuNagasa1, (125, 200] gives
    ''' nejibuNagasa2, (200, 400] gives nejibuNagasa3, and anything above 400 gives 0. For example,
    ''' M3 with length 20 gives 12, and settingNejibuNagasa then sets nejikaishiIchi to 20 − 12 = 8.
    ''' </summary>
    Overrides Function getNejibuNagasa(length As Double) As Double
        Dim l As Double = 0

        If length <= 125 Then
            l = nejibuNagasa1
        ElseIf (125 < length) And (length <= 200) Then
            l = nejibuNagasa2
        ElseIf (200 < length) And (length <= 400) Then
            l = nejibuNagasa3
        End If

        getNejibuNagasa = l
    End Function

    Overrides Sub setDrawingList(ByVal list As List(Of Element))
        Dim crossX As MathPoint
        Dim mArc1 As MathArc
        Dim mArc2 As MathArc
        Dim mArc3 As MathArc
        Dim c1 As MathCircle
        Dim p1 As MathPoint
        Dim line1 As MathLine
        Dim line2 As MathLine
        Dim mp As MathPoint

        'x座標
        Dim x As Double = Me.atamaKei / 2.0
        '中心点    
        Dim c As Double = Me.ofset
        '頭の高さ
        Dim a As Double = Me.atamaTakasa
        Dim y2 As Double = a + c

        'R1の中心点
        c1.c.px = 0
        ' c1 sits rf1 above -y2, so a circle of radius rf1 around it touches the head top; for M3
        ' with ofset 0 the centre is (0, 5) and the crown reaches y = -2. Its first radius, rf1 −
        ' rf2, is the curve on which an rf2 arc's centre must lie to touch that crown.
        c1.c.py = -y2 + Me.rf1
        c1.r = Me.rf1 - Me.rf2

        line1.s.px = -x
        line1.s.py = 0
        line1.e.px = -x
        line1.e.py = -a
        ' The side line from (-x, 0) to (-x, -a) is turned 5° about its start, shifted by rf2 and
        ' cut with c1; the cut point crossX becomes the centre of both rf2 corner arcs.
        Call MathClass.直線の回転(line1, line1.s, MathClass.degTorad(5))
        Call MathClass.直線平行移動(line1, Me.rf2)
        Call MathClass.円と直線の交点(line1, c1, crossX)
        line1.e.px = crossX.px
        line1.e.py = crossX.py
        Call MathClass.直線平行移動(line1, -Me.rf2)
        'Y軸対象の直線
        line2 = MathClass.直線Y軸ミラー(line1)

        p1 = crossX
        mp.px = -crossX.px
        mp.py = crossX.py
        ' c1 is reused in sequence: first with radius rf1 for the crown between crossX and its
        ' mirror, then recentred on crossX with radius rf2, then moved to -crossX.px for the right
        ' corner. These reassignments must stay in this order.
        c1.r = Me.rf1

        mArc1 = MathClass.円弧生成CLL(c1, p1, mp)

        c1.c = crossX
        c1.r = Me.rf2
        mArc2 = MathClass.円弧生成CLRE(c1, line1.e, mArc1.srad)
        c1.c.px = -crossX.px
        mArc3 = MathClass.円弧生成CLRS(c1, mArc1.erad, line2.e)

        list.Add(New Group)
        list.Add(New Arc(mArc1.c.px, mArc1.c.py, mArc1.r, mArc1.srad, mArc1.erad, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Arc(mArc2.c.px, mArc2.c.py, mArc2.r, mArc2.srad, mArc2.erad, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Arc(mArc3.c.px, mArc3.c.py, mArc3.r, mArc3.srad, mArc3.erad, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(line1.s.px, line1.s.py, line1.e.px, line1.e.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(line2.s.px, line2.s.py, line2.e.px, line2.e.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(-x, 0, x, 0, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        MyBase.setDrawingList(list)
        list.Add(New GroupEnd(True))
    End Sub

    Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        Dim tx As Double
        Dim ty As Double

        '座標系を回転する
        Call list.Add(New Group)

        ' tx and ty are half of crossHoleLength times cos 45°, so each diagonal is crossHoleLength
        ' long; for M3 this gives 3.6 / 2 × 0.7071 ≈ 1.27, and the lines run between (±1.27,
        ' ±1.27).
        tx = Me.crossHoleLength / 2 * Math.Cos(Math.PI / 4)
        ty = tx


        Call list.Add(New Arc(0.0, 0.0, Me.atamaKei / 2.0, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))


        Call list.Add(New Line(tx, ty, -tx, -ty, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        Call list.Add(New Line(-tx, ty, tx, -ty, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        Call list.Add(New GroupEnd(True))
    End Sub

    Overrides Function getDiameterMin() As Double
        ' Both diameter queries return atamaKei, the head circle drawn in the top view.
        Return Me.atamaKei
    End Function

    '上側から見た外径値を返す
    Overrides Function getDiameterMax() As Double
        Return Me.atamaKei
    End Function
End Class
