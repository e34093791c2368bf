''' <summary>
''' Models a screw with a tapered head from per-size tables and produces its side and top views. The
''' constructors fill the size list, the per-size tables and the length lists, and the parameterless
''' one then selects M3. setSize copies the head diameter, head height, threaded lengths and
''' cross-hole length into fields and derives atamaC. settingNejibuNagasa chooses the threaded
''' length for an overall length and records where the thread starts. setDrawingList draws the head
''' and then calls setDrawingListDish for the shank, so both land in one group. The shank drawing
''' relies on base fields such as nejiNagasa, nejiPy1 to nejiPy3, zenNeji and nejiBunkatu.
''' </summary>
Public Class DishSmallScrew
    Inherits MaleThread


    ''' <summary>
    ''' atamaKei and atamaTakasa are elements 0 and 1 of the size row. atamaC is derived from both
    ''' in setSize.
    ''' </summary>
    Dim atamaTakasa As Double
    Dim atamaKei As Double
    Dim atamaC As Double

    ''' <summary>
    ''' setSize leaves both of these equal to atamaTakasa.
    ''' </summary>
    Dim pich2 As Double
    Dim pich3 As Double

    ''' <summary>
    ''' settingNejibuNagasa sets this value, and it is 0.0 when the computed start would fall inside
    ''' the head height.
    ''' </summary>
    Dim nejikaishiIchi As Double        'ネジ加減の根本からの開始点 20170716
    Dim crossHoleLength As Double       'Crossの孔の長さ

    ''' <summary>
    ''' These are the threaded lengths for overall lengths up to 125, up to 200 and up to 400, as
    ''' chosen by getNejibuNagasa.
    ''' </summary>
    Dim nejibuNagasa1 As Double         'ネジ部長さ
    Dim nejibuNagasa2 As Double         'ネジ部長さ
    Dim nejibuNagasa3 As Double         'ネジ部長さ

    Sub New()
        ' All tables are filled before setSize reads MyBase.parameter by key. The size-taking
        ' constructor skips setSize, so the head fields stay 0.0 until a caller selects a size.
        setNominalDiameter()
        setFullThreadLength()
        setParameter()
        MyBase.nejiNagasaIndex = 0
        setSize("M3")
        MyBase.六角向き = Enum六角向き.向き１
    End Sub

    Sub New(ByVal size As Double)
        MyBase.New(size)
        setNominalDiameter()
        setFullThreadLength()
        setParameter()
        MyBase.nejiNagasaIndex = 0
        MyBase.六角向き = Enum六角向き.向き１
    End Sub

    Public Overrides Function getScrewName() As String

        Dim strl As String = "JA皿小ねじ(JIS B 1111) "

        strl = strl & System.Environment.NewLine

        Return strl

    End Function


    Function getAtamaTakasa() As Double
        Return atamaTakasa
    End Function


    Private Sub setNominalDiameter()

        'リストに要素を追加
        MyBase.nominalDiameterlengthList = New ArrayList
        ' The list holds seventeen candidate lengths from 4 to 60, the same values as
        ' fulllengthList.
        MyBase.nominalDiameterlengthList.Add(4)
        MyBase.nominalDiameterlengthList.Add(5)
        MyBase.nominalDiameterlengthList.Add(6)
        MyBase.nominalDiameterlengthList.Add(8)
        MyBase.nominalDiameterlengthList.Add(10)
        MyBase.nominalDiameterlengthList.Add(12)
        MyBase.nominalDiameterlengthList.Add(14)
        MyBase.nominalDiameterlengthList.Add(16)
        MyBase.nominalDiameterlengthList.Add(20)
        MyBase.nominalDiameterlengthList.Add(25)
        MyBase.nominalDiameterlengthList.Add(30)
        MyBase.nominalDiameterlengthList.Add(35)
        MyBase.nominalDiameterlengthList.Add(40)
        MyBase.nominalDiameterlengthList.Add(45)
        MyBase.nominalDiameterlengthList.Add(50)
        MyBase.nominalDiameterlengthList.Add(55)
        MyBase.nominalDiameterlengthList.Add(60)

        'Diction作成
        'サイズにたいしてパラメータの配列をもつ
        MyBase.nominalDiameter.Add("M2", New Double() {0, 0})
        ' Each size maps to a pair of values, and M2 to M4 carry zeros.
        MyBase.nominalDiameter.Add("M2.5", New Double() {0, 0})
        MyBase.nominalDiameter.Add("M3", New Double() {0, 0})
        MyBase.nominalDiameter.Add("M4", New Double() {0, 0})
        MyBase.nominalDiameter.Add("M5", New Double() {50, 50})
        MyBase.nominalDiameter.Add("M6", New Double() {50, 60})
        MyBase.nominalDiameter.Add("M8", New Double() {50, 60})

    End Sub

    Private Sub setFullThreadLength()

        'リストに要素を追加
        MyBase.fulllengthList = New ArrayList
        MyBase.fulllengthList.Add(4)
        MyBase.fulllengthList.Add(5)
        MyBase.fulllengthList.Add(6)
        MyBase.fulllengthList.Add(8)
        MyBase.fulllengthList.Add(10)
        MyBase.fulllengthList.Add(12)
        MyBase.fulllengthList.Add(14)
        MyBase.fulllengthList.Add(16)
        MyBase.fulllengthList.Add(20)
        MyBase.fulllengthList.Add(25)
        MyBase.fulllengthList.Add(30)
        MyBase.fulllengthList.Add(35)
        MyBase.fulllengthList.Add(40)
        MyBase.fulllengthList.Add(45)
        MyBase.fulllengthList.Add(50)
        MyBase.fulllengthList.Add(55)
        MyBase.fulllengthList.Add(60)

        'Diction作成
        'サイズにたいしてパラメータの配列をもつ
        MyBase.fullThread.Add("M2", New Double() {5, 20})
        ' Each size maps to a pair of values, for example M3 to {6, 40}. The keys are the same
        ' seven sizes as sizeList.
        MyBase.fullThread.Add("M2.5", New Double() {6, 30})
        MyBase.fullThread.Add("M3", New Double() {6, 40})
        MyBase.fullThread.Add("M4", New Double() {8, 50})
        MyBase.fullThread.Add("M5", New Double() {10, 50})
        MyBase.fullThread.Add("M6", New Double() {12, 60})
        MyBase.fullThread.Add("M8", New Double() {14, 60})

    End Sub


    Private Sub setParameter()

        'リストに要素を追加
        MyBase.sizeList = New ArrayList
        ' The list holds seven sizes from M2 to M8. setSize returns True only when it finds a row
        ' for the requested size.
        MyBase.sizeList.Add("M2")
        MyBase.sizeList.Add("M2.5")
        MyBase.sizeList.Add("M3")
        MyBase.sizeList.Add("M4")
        MyBase.sizeList.Add("M5")
        MyBase.sizeList.Add("M6")
        MyBase.sizeList.Add("M8")

        'Diction作成
        'サイズにたいしてパラメータの配列をもつ
        'サイズ呼称P	頭部D	a	H	t	l	W
        MyBase.parameter.Add("M2", New Double() {4, 1.2, 0.2, 0.6, 0.6, 8, 2.2})
        ' The rows follow the column comment above. setSize reads element 0 as atamaKei, 1 as
        ' atamaTakasa, 5 as nejibuNagasa1 and 6 as crossHoleLength; for example, M3 gives 6, 1.75,
        ' 12 and 3.6.
        MyBase.parameter.Add("M2.5", New Double() {5, 1.45, 0.2, 0.8, 0.8, 12, 2.6})
        MyBase.parameter.Add("M3", New Double() {6, 1.75, 0.25, 1, 0.6, 12, 3.6})
        MyBase.parameter.Add("M4", New Double() {8, 2.3, 0.3, 1.3, 0.8, 16, 4.5})
        MyBase.parameter.Add("M5", New Double() {10, 2.8, 0.3, 1.6, 0.9, 20, 5.1})
        MyBase.parameter.Add("M6", New Double() {12, 3.4, 0.4, 1.9, 1, 25, 6.7})
        MyBase.parameter.Add("M8", New Double() {16, 4.4, 0.4, 2.6, 1.2, 30, 8.4})

    End Sub


    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        Dim rtn As Boolean = False

        Dim parameterAll() As Double = MyBase.parameter(strSize)
        Dim sizeInfo() As Double = Common.SIZE(strSize)

        MyBase.sizeStr = strSize

        If parameterAll IsNot Nothing Then

            ' Elements 0, 1 and 2 of the Common.SIZE result become pich, screwSize and taniKei.
            pich = sizeInfo(0)

            MyBase.screwSize = sizeInfo(1)
            MyBase.taniKei = sizeInfo(2)
            atamaKei = parameterAll(0)
            atamaTakasa = parameterAll(1)
            '座面Ｃ幅(カマバ幅)
            atamaC = atamaTakasa - (atamaKei - MyBase.screwSize) / 2.0

            nejibuNagasa1 = parameterAll(5)
            ' For overall lengths over 125, both longer ranges use the head diameter (element 0)
            ' as the threaded length.
            nejibuNagasa2 = parameterAll(0)
            nejibuNagasa3 = parameterAll(0)

            Me.crossHoleLength = parameterAll(6)

            '初期長さ
            MyBase.nejiNagasa = setInitializeLength()

            'ネジiピッチ
            pich2 = pich * 2.0
            pich3 = pich * 3.0

            '座面距離 20170427
            pich2 = atamaTakasa
            pich3 = atamaTakasa

            'ネジ径は直接ねじ形状に出力しないときに使用 20170612
            MyBase.thickness = 0.0

            rtn = True
        End If

        Return rtn

    End Function


    'ネジの長さによってネジ部長さを設定
    Public Overrides Sub settingNejibuNagasa(ByVal length As Double)

        'ネジ長さを指定
        MyBase.nejibuNagasa = getNejibuNagasa(length)

        'ネジ部分開始点
        nejikaishiIchi = length - MyBase.nejibuNagasa
        ' Using the M3 row: a length of 20 gives a start of 20 − 12 = 8, which is kept. A length
        ' of 12 gives 0, which is below atamaTakasa 1.75, so the start is set to 0.0.
        If nejikaishiIchi < atamaTakasa Then
            nejikaishiIchi = 0.0
        End If

    End Sub


    'ネジの長さによってネジ部長さを返す
    Public Overrides Function getNejibuNagasa(ByVal length As Double) As Double

        ' Lengths of 125 or less, including zero or negative ones, use nejibuNagasa1. Lengths
        ' above 400 match no branch and return 0.0.
        Dim ret As Double = 0.0


        'Lが125mm以下
        If length <= 125 Then
            ret = nejibuNagasa1

            'Lが125を超過～200mm以下
        ElseIf 125 < length And length <= 200 Then
            ret = nejibuNagasa2

            'Lが200を超過～400mm以下
        ElseIf 200 < length And length <= 400 Then
            ret = nejibuNagasa3
        End If

        Return ret


    End Function


    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))

        ' These are half-widths. The M3 row gives a head radius of 3, and a screwSize of 3 gives a
        ' shank radius of 1.5.
        Dim daberKei As Double = atamaKei / 2.0
        Dim daberNeji As Double = MyBase.screwSize / 2.0

        Dim wpy1 As Double
        Dim wpy2 As Double
        Dim wpy3 As Double

        'JISの座標系
        wpy1 = ofset
        ' wpy1 follows the base ofset, while atamaC and atamaTakasa are used directly as y values.
        wpy2 = atamaTakasa
        wpy3 = wpy1 + wpy2

        Dim lt As CaeLineType
        Dim ltH As LineWidth
        Dim ltS As LineWidth

        'あたり線を書く
        If 線種構成 = Enum線種構成.全て実線 Then
            lt = CaeLineType.caeLineTypeContinuos
            ltH = LineWidth.Thin
            ltS = LineWidth.Solid
        Else
            lt = CaeLineType.caeLineTypeDotted
            ltH = LineWidth.Thin
            ltS = LineWidth.Thin
        End If

        '外形 左側
        list.Add(New Group)
        ' There are three horizontal lines: the head top at full width, a Thin line at atamaC, and
        ' the screw-width line at atamaTakasa where the taper meets the shank.
        list.Add(New Line(-daberKei, wpy1, daberKei, wpy1, lt, ltS))
        list.Add(New Line(-daberKei, atamaC, daberKei, atamaC, lt, ltH))
        list.Add(New Line(-daberNeji, atamaTakasa, daberNeji, atamaTakasa, lt, ltS))
        ''ダボ(Dabo)を書く
        list.Add(New Line(-daberKei, wpy1, -daberKei, atamaC, lt, ltS))
        ' Each side is a vertical rim from wpy1 to atamaC, followed by a slant inward to the screw
        ' radius at atamaTakasa.
        list.Add(New Line(-daberKei, atamaC, -daberNeji, atamaTakasa, lt, ltS))
        '外形 右側
        list.Add(New Line(daberKei, wpy1, daberKei, atamaC, lt, ltS))
        list.Add(New Line(daberKei, atamaC, daberNeji, atamaTakasa, lt, ltS))

        '20170504 追加
        Call setDrawingListDish(list)

        ' The shank lines are added before this GroupEnd, so head and shank close as one group.
        list.Add(New GroupEnd(True))


    End Sub


    Sub setDrawingListDish(ByVal list As List(Of Element))

        ' The size data is read again from Common.SIZE for sizeStr. Half of element 1 gives pn
        ' (outer lines) and half of element 2 gives pm (thread lines).
        Dim wparameter() As Double = Common.SIZE(sizeStr)
        Dim p As Double = wparameter(0)
        Dim p2 As Double = p * 2.0

        Dim pm As Double
        Dim pc As Double
        Dim pn As Double

        pc = wparameter(1)
        pm = wparameter(2)

        pn = pc / 2.0
        pm = pm / 2.0


        'JISの座標系
        Dim wpxN As Double
        Dim wpy As Double
        Dim wpz2 As Double


        ' Every shank segment ends at the tip, y = nejiNagasa.
        wpxN = nejiNagasa

        'Mimi(耳部分) 開始のばし
        wpy = 0.0
        wpz2 = 0.0

        '20170522 ネジの長さによってネジ部長さを変える
        'ネジ先取得
        If wpy < nejiPy1 Then
            wpy = nejiPy1
        End If


        '【ネジ加減】--------------------------------------------------------------+
        If zenNeji = True Then
            ' With zenNeji, the thread starts at nejiPy1. Otherwise it starts nejibuNagasa short
            ' of the tip; for example, nejiNagasa 20 and nejibuNagasa 12 put wpy at 8.
            wpy = nejiPy1
            wpz2 = 0.0
        Else
            ''ネジ加減の根本からの開始点
            wpy = nejiNagasa - Me.nejibuNagasa
            wpz2 = wpy - p2
        End If
        '<<[ねじ]=================================================================================================================

        Dim lt As CaeLineType
        Dim ltH As LineWidth
        Dim ltS As LineWidth

        If 線種構成 = Enum線種構成.全て実線 Then
            lt = CaeLineType.caeLineTypeContinuos
            ltH = LineWidth.Thin
            ltS = LineWidth.Solid
        Else
            lt = CaeLineType.caeLineTypeDotted
            ltH = LineWidth.Thin
            ltS = LineWidth.Thin
        End If
        ' With nejiBunkatu, the shank is drawn as two segments: nejiPy1 to nejiPy2 in the chosen
        ' style, and nejiPy3 to the tip always continuous. Otherwise it is one segment from
        ' nejiPy1 to the tip in the chosen style.
        If nejiBunkatu = True Then
            'ネジ加減（中）：（０，wpy1) -> （０，wpy2)
            list.Add(New Line(-pn, nejiPy1, -pn, nejiPy2, lt, ltS))
            'ネジ加減（中）：（０，wpy1) -> （０，wpy2)
            list.Add(New Line(pn, nejiPy1, pn, nejiPy2, lt, ltS))

            ' The upper thread lines appear only when wpy < nejiPy2, and they start at the greater
            ' of nejiPy1 and wpy.
            If wpy < nejiPy2 Then                        '20170711
                'Neji（中）：（-M，wpy1 or wpz2) -> （-M，wpy2 or wpy3)


                If nejiPy1 < wpy Then
                    list.Add(New Line(-pm, wpy, -pm, nejiPy2, lt, ltH))
                Else
                    list.Add(New Line(-pm, nejiPy1, -pm, nejiPy2, lt, ltH))
                End If

                'Neji（中）：（-M，wpy1 or wpz2) -> （-M，wpy2 or wpy3)
                If nejiPy1 < wpy Then
                    list.Add(New Line(pm, wpy, pm, nejiPy2, lt, ltH))
                Else
                    list.Add(New Line(pm, nejiPy1, pm, nejiPy2, lt, ltH))
                End If

            End If
            'ネジ加減（下）
            list.Add(New Line(-pn, nejiPy3, -pn, wpxN, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
            'ネジ加減（下）
            list.Add(New Line(pn, nejiPy3, pn, wpxN, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
            'Neji（下）
            If nejiPy3 < wpy Then
                ' The lower thread lines start at the greater of nejiPy3 and wpy, so a thread
                ' starting inside the lower segment is cut short.
                list.Add(New Line(-pm, wpy, -pm, wpxN, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
            Else
                list.Add(New Line(-pm, nejiPy3, -pm, wpxN, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
            End If
            'Neji（下）
            If nejiPy3 < wpy Then
                list.Add(New Line(pm, wpy, pm, wpxN, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
            Else
                list.Add(New Line(pm, nejiPy3, pm, wpxN, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
            End If
            ' This line closes the tip across the full ±pn width.
            list.Add(New Line(-pn, wpxN, pn, wpxN, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        Else
            'ネジ加減（中）：（０，wpy1) -> （０，wpy2)
            list.Add(New Line(-pn, nejiPy1, -pn, wpxN, lt, ltS))
            'ネジ加減（中）：（０，wpy1) -> （０，wpy2)
            list.Add(New Line(pn, nejiPy1, pn, wpxN, lt, ltS))

            '--------------------------------------------------------------------------------------------------------------------
            'Neji（中）：（-M，wpy1 or wpz2) -> （-M，wpy2 or wpy3)
            If nejiPy1 < wpy Then
                ' As in the split case, the thread begins at the greater of nejiPy1 and wpy.
                list.Add(New Line(-pm, wpy, -pm, wpxN, lt, ltH))
            Else
                list.Add(New Line(-pm, nejiPy1, -pm, wpxN, lt, ltH))
            End If
            'Neji（中）：（-M，wpy1 or wpz2) -> （-M，wpy2 or wpy3)
            If nejiPy1 < wpy Then
                list.Add(New Line(pm, wpy, pm, wpxN, lt, ltH))
            Else
                list.Add(New Line(pm, nejiPy1, pm, wpxN, lt, ltH))
            End If

            list.Add(New Line(-pn, wpxN, pn, wpxN, lt, ltS))
        End If

        '#ネジ幅
        '<<Screw===========================================================================================================================

        '<<Mimi#########################################################################################################################
        If zenNeji = False Then
            ' The line across the thread start is drawn only when zenNeji is False and wpy is
            ' above 0.
            If (0.0 < wpy) Then
                ' The style depends on where wpy falls against the segments. For example, nejiPy1
                ' = 0, nejiPy2 = 10 and wpy = 8 pass the first test and use lt and ltS. If none of
                ' the four tests holds, the line is dotted and Thin.
                If (nejiPy1 < wpy And wpy < nejiPy2) _
                    Or (nejiPy1 < wpy And nejiPy2 <= 0.0) _
                    Or (nejiPy3 < wpy And 0.0 < nejiPy3) _
                    Or (nejiPy1 <= 0.0 And nejiPy2 <= 0.0) Then
                    list.Add(New Line(-pn, wpy, pn, wpy, lt, ltS))
                Else
                    list.Add(New Line(-pn, wpy, pn, wpy, CaeLineType.caeLineTypeDotted, LineWidth.Thin))
                End If
            End If
        End If
        '>>Mimi#########################################################################################################################

    End Sub


    'ネジ部の上面図
    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        ' len1 is each diagonal's half-extent on both axes, so each diagonal is exactly
        ' crossHoleLength long. For M3, 3.6 / 2 × cos(π/4) ≈ 1.273.
        Dim len1 As Double = crossHoleLength / 2 * Math.Cos(Math.PI / 4)
        list.Add(New Group)
        ' The top view draws the head circle at atamaKei / 2 and two crossing diagonals, and
        ' isOnly is not read.
        list.Add(New Arc(0.0, 0.0, atamaKei / 2.0, 0.0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(len1, len1, -len1, -len1, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(-len1, len1, len1, -len1, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New GroupEnd(True))
    End Sub

    ''' <summary>
    ''' Both the minimum and maximum report atamaKei, the widest outline drawn.
    ''' </summary>
    Public Overrides Function getDiameterMin() As Double
        Return atamaKei
    End Function

    Public Overrides Function getDiameterMax() As Double
        Return atamaKei
    End Function

End Class
