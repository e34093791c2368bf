'**************************************************
'　六角ナット-JA１種(JIS B 1181)
'**************************************************
Public Class NutJA1 : Inherits InternalThread

    Private atamaTakasa As Double = 0
    Private nimenHabaS As Double = 0
    ''' <summary>対角幅</summary>
    Private taikakuE As Double = 0
    'メンバー変数
    Private position As TypesNutPosition = TypesNutPosition.Unknown

    ''' <summary>
    ''' Fills the size table first and then selects M2, so a new nut already has nonzero dimensions.
    ''' setSize has to come after setParameter because it reads the table that setParameter fills.
    ''' </summary>
    Public Sub New()
        'この機種のみ
        screwFeature = ScrewFeature.Neji
        'パラメータを設定する
        Call setParameter()
        ' Because this call comes before 六角向き is set, the orientation is the only state setSize
        ' leaves untouched.
        Call setSize("M2")
        Me.六角向き = Enum六角向き.向き１
    End Sub

    Public Sub New(ByVal size As Double)
        ' The base class receives size, but the setSize call below then loads every dimension
        ' field from the M2 row.
        MyBase.New(size)
        'この機種のみ
        screwFeature = ScrewFeature.Neji
        'パラメータを設定する
        Call setParameter()
        Call setSize("M2")
        Me.六角向き = Enum六角向き.向き１
    End Sub

    '************************************
    'ISO製品規格規格名称を返す
    Public Overrides Function getScrewName() As String
        'ここで機種別名称を作る
        Dim strName As String = "JA六角ナット-１種(JIS B 1181)"
        'フッターを付ける
        strName += Environment.NewLine()
        ' The returned name always ends with a line break, so callers joining names get one per
        ' line.
        Return strName
    End Function

    '************************************
    'パラメータ設定
    Private Sub setParameter()
        'サイズリストを作る
        Me.sizeList = New ArrayList From {"M2", "M2.5", "M3", "M4", "M5", "M6", "M8", "M10", "M12", "M14", "M16", "M20", "M24", "M30", "M36", "M42", "M48", "M56", "M64"}
        'サイズ毎のパラメータを設定する　厚さ, 二面幅
        parameter.Add("M2", New Double() {1.6, 4.0})
        ' Each row is {height, width across flats}, in that column order, which setSize reads by
        ' position. Keys are the same strings as in sizeList, and setSize looks the same key up in
        ' Common.SIZE.
        parameter.Add("M2.5", New Double() {2.0, 5.0})
        parameter.Add("M3", New Double() {2.4, 5.5})
        parameter.Add("M4", New Double() {3.2, 7.0})
        parameter.Add("M5", New Double() {4.0, 8.0})
        parameter.Add("M6", New Double() {5.0, 10.0})
        parameter.Add("M8", New Double() {6.5, 13.0})
        parameter.Add("M10", New Double() {8.0, 17.0})
        parameter.Add("M12", New Double() {10.0, 19.0})
        parameter.Add("M14", New Double() {11.0, 22.0})
        parameter.Add("M16", New Double() {13.0, 24.0})
        parameter.Add("M20", New Double() {16.0, 30.0})
        parameter.Add("M24", New Double() {19.0, 36.0})
        parameter.Add("M30", New Double() {24.0, 46.0})
        parameter.Add("M36", New Double() {29.0, 55.0})
        parameter.Add("M42", New Double() {34.0, 65.0})
        parameter.Add("M48", New Double() {38.0, 75.0})
        parameter.Add("M56", New Double() {45.0, 85.0})
        parameter.Add("M64", New Double() {51.0, 95.0})
    End Sub

    '**************************************************
    'サイズ設定　戻り値：サイズが存在すること
    '**************************************************
    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        '戻り値　エラー
        Dim result As Boolean = False
        ' Both lookups run before the check below, so sizeInfo is read even for a size this
        ' nut's table has no row for.
        Dim param() As Double = parameter.Item(strSize)
        Dim sizeInfo() As Double = Common.SIZE.Item(strSize)
        'サイズ
        Me.sizeStr = strSize
        If param IsNot Nothing Then
            'ボルトの径
            Me.screwSize = sizeInfo(1)
            ' Columns 1 and 2 of the Common.SIZE row are the radii sources for the two circles in
            ' setDrawingListTop: screwSize is drawn thin and taniKei solid.
            Me.taniKei = sizeInfo(2)
            '**************************************************
            Me.atamaTakasa = param(0)
            Me.nimenHabaS = param(1)
            ' Width across corners derived from the flats as E = S / cos 30°. For M10 that is 17 /
            ' 0.866 ≈ 19.63.
            Me.taikakuE = nimenHabaS / Math.Cos(Math.PI / 6)
            '後で手を入れた***************************
            '物品の厚みを設定する
            Me.thickness = atamaTakasa
            '******************************************
            result = True
        End If
        ' On False, sizeStr already holds the new string while every dimension field keeps the
        ' value from the previous size.
        Return result
    End Function

    '************************************t
    '何視図かを設定する
    Public Sub setPosition(ByVal pos As TypesNutPosition)
        Me.position = pos
    End Sub

    '******************************** Public
    '図面要素をリストに追加する
    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))
        ' The side view runs from y = ofset (bottom face) to y = ofset + height (top face). For
        ' M10 with ofset 0, that is 0 to 8.
        Dim l_oY1, l_oX, l_oX1 As Double
        Dim l_oOfset As Double = Me.ofset
        Dim l_atamaTakasa As Double = Me.atamaTakasa

        '表面線のＹ座標
        l_oY1 = l_atamaTakasa + l_oOfset

        '図面要素をグループ化する
        list.Add(New Group())
        ' Viewed across corners, the outline spans ±E/2, and two inner vertical edges sit at ±E/4
        ' where the hexagon's corners project. For M10 that gives ±9.82 and ±4.91.
        If (Me.六角向き = Enum六角向き.向き１) Then
            l_oX = Me.taikakuE / 2
            l_oX1 = l_oX / 2
            list.Add(New Line(-l_oX1, l_oY1, -l_oX1, l_oOfset, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
            list.Add(New Line(l_oX1, l_oY1, l_oX1, l_oOfset, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        Else
            ' Viewed across flats, the outline spans ±S/2 and a single corner edge projects onto
            ' the centre line x = 0.
            l_oX = nimenHabaS / 2
            list.Add(New Line(0, l_oY1, 0, l_oOfset, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        End If
        '厚さ
        list.Add(New Line(-l_oX, l_oY1, l_oX, l_oY1, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '裏面
        list.Add(New Line(-l_oX, l_oOfset, l_oX, l_oOfset, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '側面右
        list.Add(New Line(l_oX, l_oY1, l_oX, l_oOfset, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '側面左
        list.Add(New Line(-l_oX, l_oY1, -l_oX, l_oOfset, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        'グループ解除
        list.Add(New GroupEnd())
    End Sub

    '******************************** Public
    '図面要素をリストに追加する
    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        Dim oPosP0, oPos As Position
        Dim el As New Element()
        'P0v=P0+E/2/cos(30°)
        oPosP0.px = 0
        ' P0 is the top corner, at distance E/2 = (S/2) / cos 30° from the centre.
        oPosP0.py = Me.nimenHabaS / 2 / Math.Cos(Math.PI / 6)
        'P1v=P0+E/2*tan(30°)
        oPos.px = Me.nimenHabaS / 2
        ' P1 is the corner at 30° above the x axis, (S/2, (S/2)·tan 30°). It lies on the same
        ' circle of radius E/2 as P0.
        oPos.py = Me.nimenHabaS / 2 * Math.Tan(Math.PI / 6)
        '図面要素をグループ化する
        list.Add(New Group())
        '6角面（面取り） VonD(0)P0P1
        list.Add(New Line(oPosP0.px, oPosP0.py, oPos.px, oPos.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '上より右廻りに点を求める
        oPos = oPosP0
        ' Each pair of steps copies the current corner into oPos and turns oPosP0 by 60° through
        ' 点回転. oPosP0 must change in place for the line to have any length. With the P0–P1 line,
        ' six edges are added in all.
        el.点回転(oPosP0, Math.PI / 3)
        list.Add(New Line(oPosP0.px, oPosP0.py, oPos.px, oPos.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        oPos = oPosP0
        el.点回転(oPosP0, Math.PI / 3)
        list.Add(New Line(oPosP0.px, oPosP0.py, oPos.px, oPos.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        oPos = oPosP0
        el.点回転(oPosP0, Math.PI / 3)
        list.Add(New Line(oPosP0.px, oPosP0.py, oPos.px, oPos.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        oPos = oPosP0
        el.点回転(oPosP0, Math.PI / 3)
        list.Add(New Line(oPosP0.px, oPosP0.py, oPos.px, oPos.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        oPos = oPosP0
        el.点回転(oPosP0, Math.PI / 3)
        list.Add(New Line(oPosP0.px, oPosP0.py, oPos.px, oPos.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '円(目印の軸)
        list.Add(New Arc(0, 0, Me.taniKei / 2, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        'ねじサイズ
        list.Add(New Arc(0, 0, Me.screwSize / 2, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
        'グループ解除
        list.Add(New GroupEnd(True))
    End Sub

    '先端座標の最小値を返す
    Public Overrides Function getDiameterMin() As Double
        ' Smallest width of the hexagon over all directions, the width across flats. For M10 this
        ' is 17.
        Return nimenHabaS
    End Function

    '先端座標の最大値
    Public Overrides Function getDiameterMax() As Double
        ' Largest width, across corners, computed the same way setSize computes taikakuE. M10
        ' gives about 19.63.
        Return nimenHabaS / Math.Cos(Math.PI / 6)
    End Function

End Class
