'**************************************************
' 平座金-並形-A(JIS B 1256)
'**************************************************
Public Class PlainWasherNormalA : Inherits InternalThread
    '仕様書2018/12/5
    'メンバー変数
    Private atusaT As Double = 0           '厚さT
    Private gaikeiD As Double = 0          '外径D
    Private naikeiD As Double = 0          '内径D1
    Private taikakuE As Double = 0          '対角幅E

    ''' <summary>
    ''' Neither constructor selects a size, so outer diameter, inner diameter and thickness stay 0
    ''' until setSize succeeds.
    ''' </summary>
    Public Sub New()
        'この機種のみ　修正2018/12/5
        screwFeature = ScrewFeature.Ana
        'パラメータを設定する
        Call setParameter()
    End Sub

    Public Sub New(ByVal size As Double)
        MyBase.New(size)
        'この機種のみ　修正2018/12/5
        screwFeature = ScrewFeature.Ana
        'パラメータを設定する
        Call setParameter()
    End Sub

    '************************************
    'ISO製品規格規格名称を返す
    Public Overrides Function getScrewName() As String
        'ここで機種別名称を作る
        Dim strName As String = "平座金-並形-A(JIS B 1256)"
        'フッターを付ける
        strName += Environment.NewLine()
        Return strName
    End Function

    '************************************
    'パラメータ設定
    Private Sub setParameter()
        'サイズリストを作る
        Me.sizeList = New ArrayList From {"M1.6", "M2", "M2.5", "M3", "M4", "M5", "M6", "M8", "M10", "M12", "M14", "M16", "M20", "M24", "M30", "M36", "M42", "M48", "M56", "M64"}
        'サイズ毎のパラメータを設定する  外径, 内径, 厚さ
        parameter.Add("M1.6", New Double() {4.0, 1.7, 0.3})
        ' Rows are {outer diameter, inner diameter, thickness}, a different column order from the
        ' nut tables. setSize reads them by position. This table also has an M1.6 row, which the
        ' nut tables lack.
        parameter.Add("M2", New Double() {5.0, 2.2, 0.3})
        parameter.Add("M2.5", New Double() {6.0, 2.7, 0.5})
        parameter.Add("M3", New Double() {7.0, 3.2, 0.5})
        parameter.Add("M4", New Double() {9.0, 4.3, 0.8})
        parameter.Add("M5", New Double() {10.0, 5.3, 1.0})
        parameter.Add("M6", New Double() {12.0, 6.4, 1.6})
        parameter.Add("M8", New Double() {16.0, 8.4, 1.6})
        parameter.Add("M10", New Double() {20.0, 10.5, 2.0})
        parameter.Add("M12", New Double() {24.0, 13.0, 2.5})
        parameter.Add("M14", New Double() {28.0, 15.0, 2.5})
        parameter.Add("M16", New Double() {30.0, 17.0, 3.0})
        parameter.Add("M20", New Double() {37.0, 21.0, 3.0})
        parameter.Add("M24", New Double() {44.0, 25.0, 4.0})
        parameter.Add("M30", New Double() {56.0, 31.0, 4.0})
        parameter.Add("M36", New Double() {66.0, 37.0, 5.0})
        parameter.Add("M42", New Double() {78.0, 45.0, 8.0})
        parameter.Add("M48", New Double() {92.0, 52.0, 8.0})
        parameter.Add("M56", New Double() {105.0, 62.0, 10.0})
        parameter.Add("M64", New Double() {115.0, 70.0, 10.0})
    End Sub

    '**************************************************
    'サイズ設定　戻り値：サイズが存在すること
    '**************************************************
    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        '戻り値　エラー
        Dim result As Boolean = False
        Dim param() As Double = parameter.Item(strSize)
        ' Only column 1 of the Common.SIZE row is used by this class, as screwSize.
        Dim sizeInfo() As Double = Common.SIZE.Item(strSize)
        'サイズ
        Me.sizeStr = strSize
        ' On a missing row, False is returned and the diameters and thickness keep their earlier
        ' values.
        If param IsNot Nothing Then
            'ボルトの径
            Me.screwSize = sizeInfo(1)
            Me.gaikeiD = param(0)
            Me.naikeiD = param(1)
            Me.atusaT = param(2)
            '後で手を入れた***************************
            '物品の厚みを設定する
            Me.thickness = atusaT
            '******************************************
            result = True
        End If
        Return result
    End Function

    '******************************** Public
    '図面要素をリストに追加する
    Public  Overrides Sub setDrawingList(ByVal list As List(Of Element))
        '縦方向の長さ  仕様書2018/12/5
        Dim l_g As Double = Me.gaikeiD / 2     '座金の半径
        Dim l_y1, l_y2 As Double
        Dim l_oOfset As Double = Me.ofset      '座金の上面の位置
        l_y1 = Me.atusaT     '座金の厚さ
        ' The washer occupies y from ofset to ofset + T. For M10 with ofset 0, the faces are at y
        ' = 0 and y = 2 and the sides at x = ±10.
        l_y2 = l_y1 + l_oOfset     '座金下面の位置

        '図面要素をグループ化する
        list.Add(New Group())
        '上面
        list.Add(New Line(-l_g, l_oOfset, l_g, l_oOfset, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '下面
        list.Add(New Line(-l_g, l_y2, l_g, l_y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '外側左
        list.Add(New Line(-l_g, l_oOfset, -l_g, l_y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '外側右
        list.Add(New Line(l_g, l_oOfset, l_g, l_y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        'グループ解除
        list.Add(New GroupEnd())
    End Sub

    '******************************** Public
    '図面要素をリストに追加する
    Public  Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        '外側の円
        'P0,D,0, 2pai
        list.Add(New Group())
        list.Add(New Arc(0, 0, gaikeiD / 2, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        ' The inner circle is added only when isOnly is True. Otherwise the group holds just the
        ' outer circle.
        If (isOnly <> False) Then
            'P0,D,0, 2pai
            list.Add(New Arc(0, 0, naikeiD / 2, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        End If
        'グループ解除
        list.Add(New GroupEnd())
    End Sub

    ''' <summary>
    ''' Draws the outer circle as six copies of one arc, each turned 60° further, in place of a full
    ''' circle. maxD plays no part in the result.
    ''' </summary>
    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal minD As Double, ByVal maxD As Double)
        Dim l_g As Double = gaikeiD / 2
        Dim l_oMin, l_oMax As Double
        Dim l_oMin0 As Double = minD / 2
        Dim l_sha As Double
        ' Each arc covers the angles where the circle lies beyond a line at distance minD/2 from
        ' the centre, ±acos((minD/2) / r). For r = 12 and minD = 19, acos(9.5/12) ≈ 0.657 rad, so
        ' each arc spans about 75° and neighbours overlap by about 15°. A minD above the outer
        ' diameter makes Math.Acos return NaN.
        l_oMin = -Math.Acos(l_oMin0 / l_g)
        l_oMax = Math.Acos(l_oMin0 / l_g)
        ' A 60° step, so the six arcs are evenly spaced around the full turn.
        l_sha = Math.PI / 3
        list.Add(New Group())
        'P0,D,0, 2pai
        list.Add(New Arc(0, 0, gaikeiD / 2, l_oMin, l_oMax, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        'P0,D,60, 2pai
        l_oMin += l_sha
        l_oMax += l_sha
        list.Add(New Arc(0, 0, gaikeiD / 2, l_oMin, l_oMax, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        l_oMin += l_sha
        l_oMax += l_sha
        list.Add(New Arc(0, 0, gaikeiD / 2, l_oMin, l_oMax, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        l_oMin += l_sha
        l_oMax += l_sha
        list.Add(New Arc(0, 0, gaikeiD / 2, l_oMin, l_oMax, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        l_oMin += l_sha
        l_oMax += l_sha
        list.Add(New Arc(0, 0, gaikeiD / 2, l_oMin, l_oMax, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        l_oMin += l_sha
        l_oMax += l_sha
        list.Add(New Arc(0, 0, gaikeiD / 2, l_oMin, l_oMax, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        'グループ解除
        list.Add(New GroupEnd())
    End Sub

    '先端座標の最小値を返す
    Public  Overrides Function getDiameterMin() As Double
        ' Both bounds equal the outer diameter because the washer is round. For M10 both return
        ' 20.
        Return gaikeiD
    End Function

    '先端座標の最大値
    Public  Overrides Function getDiameterMax() As Double
        Return gaikeiD
    End Function

End Class
