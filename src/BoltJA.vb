''' <summary>
''' Models a hexagon-head bolt, supplying its size tables and drawing its head in side and top views
''' on top of what MaleThread provides. The constructors fill four tables keyed by size strings such
''' as "M10": allowed nominal lengths, full-thread length ranges, and per-size head and
''' thread-length figures. setSize copies one size's figures into fields that the length and drawing
''' methods read, so a size must be selected before those methods are used. settingNejibuNagasa
''' picks the thread length for a bolt length and records where the thread starts. setDrawingList
''' and setDrawingListTop turn the current head dimensions into Line elements inside a
''' Group/GroupEnd pair.
''' </summary>
Public Class BoltJA
    Inherits MaleThread

#Region "Memver"
    Private atamaTakasa As Double     '頭高さ  h 
    Private nimenHabaS As Double      '二面幅 S 
    Private taikakuE As Double        '対角 E 
    ''' <summary>
    ''' Set by setSize to twice and three times the current pitch.
    ''' </summary>
    Private pich2 As Double
    Private pich3 As Double

    ''' <summary>
    ''' Bolt length minus thread length, set by settingNejibuNagasa.
    ''' </summary>
    Private nejikaishiIchi As Double
    ''' <summary>
    ''' Thread lengths for bolt lengths up to 125, from 125 up to 200, and from 200 up to 400, taken
    ''' from columns 3 to 5 of the parameter row.
    ''' </summary>
    Private nejibuNagasa1 As Double
    Private nejibuNagasa2 As Double
    Private nejibuNagasa3 As Double
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' The tables are filled first because setSize("M3") looks M3 up in parameter. Orientation 向き１
    ''' selects the across-corners side view in setDrawingList.
    ''' </summary>
    Public Sub New()

        setNominalDiameter()
        setFullThreadLength()
        setParameter()
        nejiNagasaIndex = 0
        setSize("M3")
        六角向き = Enum六角向き.向き１
    End Sub
    ''' <summary>
    ''' Passes the size to the base constructor and fills the same tables, but this constructor does
    ''' not call setSize itself.
    ''' </summary>
    Public Sub New(ByVal size As Double)
        MyBase.New(size)
        setNominalDiameter()
        setFullThreadLength()
        setParameter()
        nejiNagasaIndex = 0
        六角向き = Enum六角向き.向き１
    End Sub
#End Region

#Region "スクリュー名称の設定"

    ''' <summary>
    ''' スクリュー名称の設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function getScrewName() As String
        ' Returns a fixed label followed by Environment.NewLine, so callers always receive a
        ' trailing line break.
        Dim name As String
        name = "JA六角ボルト(JIS B 1180) "
        name += Environment.NewLine
        Return name
    End Function
#End Region

#Region "タップするネジ山有効長さ(JIS B 1012)の設定"

    ''' <summary>
    '''呼び
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setNominalDiameter()

        ' Ascending list of candidate bolt lengths from 14 to 400.
        nominalDiameterlengthList = New ArrayList()
        nominalDiameterlengthList.Add(14)
        nominalDiameterlengthList.Add(16)
        nominalDiameterlengthList.Add(20)
        nominalDiameterlengthList.Add(25)
        nominalDiameterlengthList.Add(30)
        nominalDiameterlengthList.Add(35)
        nominalDiameterlengthList.Add(40)
        nominalDiameterlengthList.Add(45)
        nominalDiameterlengthList.Add(50)
        nominalDiameterlengthList.Add(55)
        nominalDiameterlengthList.Add(60)
        nominalDiameterlengthList.Add(65)
        nominalDiameterlengthList.Add(70)
        nominalDiameterlengthList.Add(75)
        nominalDiameterlengthList.Add(80)
        nominalDiameterlengthList.Add(85)
        nominalDiameterlengthList.Add(90)
        nominalDiameterlengthList.Add(100)
        nominalDiameterlengthList.Add(110)
        nominalDiameterlengthList.Add(120)
        nominalDiameterlengthList.Add(130)
        nominalDiameterlengthList.Add(140)
        nominalDiameterlengthList.Add(150)
        nominalDiameterlengthList.Add(160)
        nominalDiameterlengthList.Add(170)
        nominalDiameterlengthList.Add(180)
        nominalDiameterlengthList.Add(190)
        nominalDiameterlengthList.Add(200)
        nominalDiameterlengthList.Add(220)
        nominalDiameterlengthList.Add(240)
        nominalDiameterlengthList.Add(260)
        nominalDiameterlengthList.Add(280)
        nominalDiameterlengthList.Add(300)
        nominalDiameterlengthList.Add(325)
        nominalDiameterlengthList.Add(350)
        nominalDiameterlengthList.Add(375)
        nominalDiameterlengthList.Add(400)

        ' Each size maps to {shortest, longest} allowed length. For example, M10 allows 30 to 100,
        ' so only the list entries from 30 to 100 fall inside its range.
        nominalDiameter.Add("M3", New Double() {14, 30})
        nominalDiameter.Add("M4", New Double() {20, 50})
        nominalDiameter.Add("M5", New Double() {20, 50})
        nominalDiameter.Add("M6", New Double() {25, 70})
        nominalDiameter.Add("M8", New Double() {25, 100})
        nominalDiameter.Add("M10", New Double() {30, 100})
        nominalDiameter.Add("M12", New Double() {35, 140})
        nominalDiameter.Add("M14", New Double() {40, 140})
        nominalDiameter.Add("M16", New Double() {50, 140})
        nominalDiameter.Add("M20", New Double() {55, 200})
        nominalDiameter.Add("M24", New Double() {65, 200})
        nominalDiameter.Add("M30", New Double() {75, 240})
        nominalDiameter.Add("M36", New Double() {90, 240})
        nominalDiameter.Add("M42", New Double() {110, 325})
        nominalDiameter.Add("M48", New Double() {120, 325})
        nominalDiameter.Add("M56", New Double() {140, 400})
        nominalDiameter.Add("M64", New Double() {160, 400})

    End Sub
#End Region

    ''' <summary>
    ''' Full thread length(MinMax[])
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setFullThreadLength()
        ' Ascending list of candidate full-thread lengths from 5 to 400.
        fulllengthList = New ArrayList()
        fulllengthList.Add(5)
        fulllengthList.Add(6)
        fulllengthList.Add(8)
        fulllengthList.Add(10)
        fulllengthList.Add(12)
        fulllengthList.Add(14)
        fulllengthList.Add(16)
        fulllengthList.Add(20)
        fulllengthList.Add(25)
        fulllengthList.Add(30)
        fulllengthList.Add(35)
        fulllengthList.Add(40)
        fulllengthList.Add(45)
        fulllengthList.Add(50)
        fulllengthList.Add(55)
        fulllengthList.Add(60)
        fulllengthList.Add(65)
        fulllengthList.Add(70)
        fulllengthList.Add(75)
        fulllengthList.Add(80)
        fulllengthList.Add(85)
        fulllengthList.Add(90)
        fulllengthList.Add(100)
        fulllengthList.Add(110)
        fulllengthList.Add(120)
        fulllengthList.Add(130)
        fulllengthList.Add(140)
        fulllengthList.Add(150)
        fulllengthList.Add(160)
        fulllengthList.Add(170)
        fulllengthList.Add(180)
        fulllengthList.Add(190)
        fulllengthList.Add(200)
        fulllengthList.Add(220)
        fulllengthList.Add(240)
        fulllengthList.Add(260)
        fulllengthList.Add(280)
        fulllengthList.Add(300)
        fulllengthList.Add(325)
        fulllengthList.Add(350)
        fulllengthList.Add(375)
        fulllengthList.Add(400)

        ' Each size maps to {min, max} full-thread length. For example, M10 spans 14 to 100.
        fullThread.Add("M3", New Double() {5, 30})
        fullThread.Add("M4", New Double() {6, 40})
        fullThread.Add("M5", New Double() {8, 50})
        fullThread.Add("M6", New Double() {8, 70})
        fullThread.Add("M8", New Double() {12, 100})
        fullThread.Add("M10", New Double() {14, 100})
        fullThread.Add("M12", New Double() {20, 140})
        fullThread.Add("M14", New Double() {20, 140})
        fullThread.Add("M16", New Double() {25, 140})
        fullThread.Add("M20", New Double() {30, 200})
        fullThread.Add("M24", New Double() {30, 200})
        fullThread.Add("M30", New Double() {40, 240})
        fullThread.Add("M36", New Double() {50, 240})
        fullThread.Add("M42", New Double() {55, 325})
        fullThread.Add("M48", New Double() {60, 325})
        fullThread.Add("M56", New Double() {130, 400})
        fullThread.Add("M64", New Double() {130, 400})


    End Sub

    ''' <summary>
    ''' 各部寸法
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setParameter()
        '呼び径
        'ピッチ等は継承先で設定する.
        sizeList = New ArrayList()
        ' The same size strings are the keys of nominalDiameter, fullThread and parameter, so a
        ' size added here needs a row in each table.
        sizeList.Add("M3")
        sizeList.Add("M4")
        sizeList.Add("M5")
        sizeList.Add("M6")
        sizeList.Add("M8")
        sizeList.Add("M10")
        sizeList.Add("M12")
        sizeList.Add("M14")
        sizeList.Add("M16")
        sizeList.Add("M20")
        sizeList.Add("M24")
        sizeList.Add("M30")
        sizeList.Add("M36")
        sizeList.Add("M42")
        sizeList.Add("M48")
        sizeList.Add("M56")
        sizeList.Add("M64")

        '各部寸法(JIS)に対応させる.
        parameter.Add("M3", New Double() {2.0, 5.5, 0.6, 12, 0, 0})
        ' Each row is {head height h, width across flats S, mentori, thread length for L up to
        ' 125, for 125 < L up to 200, for 200 < L up to 400}, read by index in setSize.
        parameter.Add("M4", New Double() {2.8, 7.0, 0.8, 14, 0, 0})
        parameter.Add("M5", New Double() {3.5, 8.0, 0.9, 16, 0, 0})
        parameter.Add("M6", New Double() {4.0, 10.0, 1.0, 18, 0, 0})
        parameter.Add("M8", New Double() {5.5, 13.0, 1.2, 22, 0, 0})
        parameter.Add("M10", New Double() {7.0, 17.0, 1.5, 26, 0, 0})
        parameter.Add("M12", New Double() {8.0, 19.0, 2.0, 30, 36, 0})
        parameter.Add("M14", New Double() {9.0, 22.0, 2.0, 34, 40, 0})
        parameter.Add("M16", New Double() {10.0, 24.0, 2.0, 38, 44, 0})
        parameter.Add("M20", New Double() {13.0, 30.0, 2.5, 46, 52, 0})
        parameter.Add("M24", New Double() {15.0, 36.0, 3.0, 54, 60, 0})
        parameter.Add("M30", New Double() {19.0, 46.0, 2.5, 66, 72, 85})
        parameter.Add("M36", New Double() {23.0, 55.0, 3.0, 78, 84, 97})
        parameter.Add("M42", New Double() {26.0, 65.0, 4.5, 90, 96, 109})
        parameter.Add("M48", New Double() {30.0, 75.0, 5.0, 102, 108, 121})
        ' Where a column holds 0 (M3–M10 columns 4 and 5, M12–M24 column 5, M56 and M64 column 3),
        ' getNejibuNagasa returns 0 for that length range.
        parameter.Add("M56", New Double() {35.0, 85.0, 5.5, 0, 124, 137})
        parameter.Add("M64", New Double() {40.0, 95.0, 6.0, 0, 140, 153})

    End Sub


    ''' <summary>
    ''' サイズの選択
    ''' </summary>
    ''' <param name="strSize"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        Dim result As Boolean = False

        Dim vPara As Double()      '寸法
        Dim vSize As Double()      'サイズ

        ' sizeStr is assigned before the Nothing check, so it takes the new string even when no
        ' row is found.
        vPara = parameter(strSize)
        ' Indices 0 to 2 of this array are read below as pitch, nominal diameter and root
        ' diameter.
        vSize = Common.SIZE(strSize)

        sizeStr = strSize

        If (vPara IsNot Nothing) Then

            '各部寸法
            pich = vSize(0)                   'ピッチ(mm)
            screwSize = vSize(1)              '呼び径(mm)
            taniKei = vSize(2)                '谷径(mm)

            atamaTakasa = vPara(0)
            nimenHabaS = vPara(1)
            mentori = vPara(2)

            nejibuNagasa1 = vPara(3)
            nejibuNagasa2 = vPara(4)
            nejibuNagasa3 = vPara(5)

            ' Across-corners width E = S / cos 30°. For M10, 17 / 0.8660 ≈ 19.63.
            taikakuE = nimenHabaS / System.Math.Cos(30.0 * System.Math.PI / 180.0)

            ' Runs after the head and thread-length fields have been filled for the new size.
            nejiNagasa = setInitializeLength()

            '-派生
            pich2 = pich * 2
            pich3 = pich * 3
            ' Reset to 0.0 every time a size is selected.
            thickness = 0.0
            result = True
        End If

        ' False means no row was found, and the dimension fields keep the previous size's values.
        Return result
    End Function
    ''' <summary>
    ''' ねじ部長さ
    ''' </summary>
    ''' <param name="length"></param>
    ''' <remarks></remarks>
    Public Overrides Sub settingNejibuNagasa(ByVal length As Double)

        ' For M12 at length 150, the middle range gives 36, so the thread starts at 150 − 36 =
        ' 114.
        nejibuNagasa = getNejibuNagasa(length)
        nejikaishiIchi = length - nejibuNagasa

    End Sub
    Public Overrides Function getNejibuNagasa(ByVal length As Double) As Double
        ' This local hides the inherited field of the same name, so this method only computes a
        ' value and changes no state.
        Dim nejibuNagasa As Double = 0.0
        'ねじ部長さ計算
        If (length <= 125.0) Then
            ' Any length up to 125, including zero or negative values, takes the first column.
            nejibuNagasa = nejibuNagasa1
        ElseIf (125.0 < length And length <= 200.0) Then
            nejibuNagasa = nejibuNagasa2
        ElseIf (200.0 < length And length <= 400.0) Then
            nejibuNagasa = nejibuNagasa3
        End If
        ' Lengths above 400 match no branch and return 0.0.
        Return nejibuNagasa
    End Function
    ''' <summary>
    ''' CADに描く
    ''' </summary>
    ''' <param name="list"></param>
    ''' <remarks></remarks>
    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))

        '表示オフセット
        Dim zure As Double = ofset
        '頭高さ hについて
        Dim h As Double = atamaTakasa               '数字がない
        '頭高さhのyスタート位置
        Dim kubiH As Double = h + zure   '数字がない
        ' B1 is the half-width of the head outline, and C is the x of the inner edge lines.
        Dim B1 As Double
        Dim C As Double

        ' The base class's elements are added before the GroupEnd below, so the head and the rest
        ' of the bolt form one group.
        list.Add(New Group)

        If (六角向き = Enum六角向き.向き１) Then
            '２面幅
            B1 = Me.taikakuE / 2.0            '対辺間隔:2面幅/2の2倍
            ' In the across-corners view the visible hex edges sit at ±E/4. For M10, B1 ≈ 9.81 and
            ' C ≈ 4.91.
            C = B1 / 2.0
            list.Add(New Line(-C, (-kubiH), -C, zure, CAE2Dtest.CaeLineType.caeLineTypeContinuos, CAE2Dtest.LineWidth.Solid))
            list.Add(New Line(C, (-kubiH), C, zure, CAE2Dtest.CaeLineType.caeLineTypeContinuos, CAE2Dtest.LineWidth.Solid))
        Else
            ' In the across-flats view the width is S, and one edge shows on the centre line x =
            ' 0.
            B1 = nimenHabaS / 2.0          '対辺間隔と等しい
            list.Add(New Line(0, (-kubiH), 0, zure, CAE2Dtest.CaeLineType.caeLineTypeContinuos, CAE2Dtest.LineWidth.Solid))
        End If

        ' The head spans y from −(h + ofset) to ofset. These two lines close it at the top and
        ' bottom, and the next two draw its sides at ±B1.
        list.Add(New Line(-B1, (-kubiH), B1, (-kubiH), CAE2Dtest.CaeLineType.caeLineTypeContinuos, CAE2Dtest.LineWidth.Solid))
        list.Add(New Line(-B1, zure, B1, zure, CAE2Dtest.CaeLineType.caeLineTypeContinuos, CAE2Dtest.LineWidth.Solid))

        list.Add(New Line(B1, (-kubiH), B1, zure, CAE2Dtest.CaeLineType.caeLineTypeContinuos, CAE2Dtest.LineWidth.Solid))
        list.Add(New Line(-B1, (-kubiH), (-B1), zure, CAE2Dtest.CaeLineType.caeLineTypeContinuos, CAE2Dtest.LineWidth.Solid))
        MyBase.setDrawingList(list)

        list.Add(New GroupEnd(True))

    End Sub
    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        Dim b As Position
        Dim b0 As Position
        Dim element As New Element

        b.px = 0
        ' Vertex straight up from the centre, at distance S/2 / cos 30° = E/2.
        b.py = (Me.nimenHabaS / 2) / Math.Cos(30.0 * System.Math.PI / 180.0)

        b0.px = (Me.nimenHabaS / 2)
        ' Adjacent vertex at 30° from the x axis, also at distance E/2. For S = 17, this gives
        ' (8.5, ≈4.91) and (0, ≈9.81).
        b0.py = (Me.nimenHabaS / 2) * Math.Tan(30.0 * System.Math.PI / 180.0)
        list.Add(New Group)
        list.Add(New Line(b.px, b.py, b0.px, b0.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        b0 = b
        ' Each step copies b into b0, turns b by 60° with 点回転, and draws the edge between the two
        ' points. With the first edge, the five steps give six edges.
        element.点回転(b, 60.0 * System.Math.PI / 180.0)
        list.Add(New Line(b.px, b.py, b0.px, b0.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        b0 = b
        element.点回転(b, 60.0 * System.Math.PI / 180.0)
        list.Add(New Line(b.px, b.py, b0.px, b0.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        b0 = b
        element.点回転(b, 60.0 * System.Math.PI / 180.0)
        list.Add(New Line(b.px, b.py, b0.px, b0.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        b0 = b
        element.点回転(b, 60.0 * System.Math.PI / 180.0)
        list.Add(New Line(b.px, b.py, b0.px, b0.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        b0 = b
        element.点回転(b, 60.0 * System.Math.PI / 180.0)
        list.Add(New Line(b.px, b.py, b0.px, b0.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        list.Add(New GroupEnd(True))

    End Sub
    Public Overrides Function getDiameterMin() As Double
        Dim min As Double = Me.nimenHabaS

        ' Width across flats S, for example 17 for M10.
        getDiameterMin = min
    End Function

    Public Overrides Function getDiameterMax() As Double
        ' Across-corners width E, for example ≈19.63 for M10. This matches taikakuE as computed in
        ' setSize.
        Dim max As Double = Me.nimenHabaS / System.Math.Cos(30.0 * System.Math.PI / 180.0)
        Return max
    End Function

End Class
