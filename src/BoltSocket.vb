''' <summary>
''' Models a hexagon socket head bolt. Three tables, filled by the constructors and keyed by size
''' names from "M1.6" to "M64", hold length pairs, full-thread length pairs and per-size head
''' dimensions. setSize copies one size's row into the fields, and takes pitch, screw size and
''' taniKei from Common.SIZE. getNejibuNagasa and settingNejibuNagasa choose the threaded length for
''' a given bolt length from three per-size bands. The drawing methods turn the head fields into a
''' side view and a top view, and leave the threaded shank to the MaleThread base. The tables must
''' be filled before setSize runs, so the parameterless constructor calls setSize("M3") last.
''' </summary>
Public Class BoltSocket
    Inherits MaleThread

    ''' <summary>
    ''' Head height, head diameter and head chamfer come from indices 0 to 2 of the parameter row in
    ''' setSize. atamaKei and atamaMentori stay at 0 until a size is set.
    ''' </summary>
    Private atamaTakasa As Double
    Private atamaKei As Double = 0
    Private atamaMentori As Double = 0
    ''' <summary>
    ''' Across-flats width of the hexagon socket, taken from index 7 of the parameter row. The top
    ''' view builds the hexagon from it.
    ''' </summary>
    Private nimenHabaS As Double
    ''' <summary>
    ''' Twice and three times the pitch, recomputed each time setSize succeeds.
    ''' </summary>
    Private pich2 As Double
    Private pich3 As Double
    ''' <summary>
    ''' Distance from the bolt's start to where the thread begins, set by settingNejibuNagasa as
    ''' length minus threaded length.
    ''' </summary>
    Private nejikaishiIchi As Double

    ''' <summary>
    ''' Threaded lengths for bolt lengths up to 125, over 125 up to 200, and over 200 up to 400,
    ''' taken from indices 4, 5 and 6. A 0 in a band makes getNejibuNagasa return 0 there, as for
    ''' M42 and larger at 125 or below.
    ''' </summary>
    Private nejibuNagasa1 As Double
    Private nejibuNagasa2 As Double
    Private nejibuNagasa3 As Double

    Public Sub New()
        MyBase.New()
        ' The tables are filled before setSize because setSize reads the parameter row for the
        ' key. nejiNagasaIndex is then reset to the first entry.
        setNominalDiameter()
        setFullThreadLength()
        setParameter()
        nejiNagasaIndex = 0
        setSize("M3")
    End Sub

    Public Sub New(ByVal size As Double)
        MyBase.New(size)
        ' Unlike the parameterless constructor, this one does not call setSize, so the head fields
        ' keep their defaults until the caller picks a size.
        setNominalDiameter()
        setFullThreadLength()
        setParameter()
        nejiNagasaIndex = 0
    End Sub

    'ネジ（ユーザー向け）
    Public Overrides Function getScrewName() As String
        Dim tempStr As String
        tempStr = "六角穴付ボルト(JIS B 1176)"
        tempStr = tempStr + System.Environment.NewLine
        Return tempStr
    End Function

    ' JIS Ｂ 1001
    Private Sub setNominalDiameter()
        ' Each size maps to a two-value pair. Apart from M1.6's zeros, every value appears in
        ' nominalDiameterlengthList, and the second value is never smaller than the first. M20 to
        ' M36 share 200 as the second value, and M42 and larger share 300.
        nominalDiameterlengthList = New ArrayList({20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 90, 100, 110, 120, 130, 140, 150, 160, 180, 200, 220, 240, 260, 280, 300})

        nominalDiameter.Add("M1.6", New Double() {0, 0})
        nominalDiameter.Add("M2", New Double() {20, 20})
        nominalDiameter.Add("M2.5", New Double() {25, 25})
        nominalDiameter.Add("M3", New Double() {25, 30})
        nominalDiameter.Add("M4", New Double() {30, 40})
        nominalDiameter.Add("M5", New Double() {30, 50})
        nominalDiameter.Add("M6", New Double() {35, 60})
        nominalDiameter.Add("M8", New Double() {40, 80})
        nominalDiameter.Add("M10", New Double() {45, 100})
        nominalDiameter.Add("M12", New Double() {55, 120})
        nominalDiameter.Add("M14", New Double() {60, 140})
        nominalDiameter.Add("M16", New Double() {65, 160})
        nominalDiameter.Add("M20", New Double() {80, 200})
        nominalDiameter.Add("M24", New Double() {90, 200})
        nominalDiameter.Add("M30", New Double() {110, 200})
        nominalDiameter.Add("M36", New Double() {120, 200})
        nominalDiameter.Add("M42", New Double() {140, 300})
        nominalDiameter.Add("M48", New Double() {160, 300})
        nominalDiameter.Add("M56", New Double() {180, 300})
        nominalDiameter.Add("M64", New Double() {200, 300})
    End Sub

    ' JIS Ｂ 1001解説　表　３
    Private Sub setFullThreadLength()
        ' Same layout for full-thread lengths: every value appears in fulllengthList and the
        ' second is never below the first. For example, M3 maps to 5 and 30.
        fulllengthList = New ArrayList(({2.5, 3, 4, 5, 6, 8, 10, 12, 16, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 90, 100, 110, 120, 130, 140, 150, 160, 180, 200, 220, 240, 260, 280, 300}))

        fullThread.Add("M1.6", New Double() {2.5, 16})
        fullThread.Add("M2", New Double() {3, 20})
        fullThread.Add("M2.5", New Double() {4, 25})
        fullThread.Add("M3", New Double() {5, 30})
        fullThread.Add("M4", New Double() {6, 40})
        fullThread.Add("M5", New Double() {8, 50})
        fullThread.Add("M6", New Double() {10, 60})
        fullThread.Add("M8", New Double() {12, 80})
        fullThread.Add("M10", New Double() {16, 100})
        fullThread.Add("M12", New Double() {20, 120})
        fullThread.Add("M14", New Double() {25, 140})
        fullThread.Add("M16", New Double() {25, 160})
        fullThread.Add("M20", New Double() {30, 200})
        fullThread.Add("M24", New Double() {40, 200})
        fullThread.Add("M30", New Double() {45, 200})
        fullThread.Add("M36", New Double() {55, 200})
        fullThread.Add("M42", New Double() {60, 300})
        fullThread.Add("M48", New Double() {70, 300})
        fullThread.Add("M56", New Double() {80, 300})
        fullThread.Add("M64", New Double() {90, 300})
    End Sub

    Private Sub setParameter()
        ' キー   ピッチ  素寸法 ネジサイズ  A      H      t      S    J
        sizeList = New ArrayList({"M1.6", "M2", "M2.5", "M3", "M4", "M5", "M6", "M8", "M10", "M12", "M14", "M16", "M20", "M24", "M30", "M36", "M42", "M48", "M56", "M64"})

        ' setSize reads each row in this order: head height, head diameter, head chamfer, chamfer,
        ' the three banded threaded lengths, and socket across-flats. The header comment above
        ' names other columns. For M3 this gives head height 3, head diameter 5.5 and across-flats
        ' 2.5.
        parameter.Add("M1.6", New Double() {1.6, 3, 0.16, 0.4, 0, 0, 0, 1.5})
        parameter.Add("M2", New Double() {2, 3.8, 0.2, 0.5, 16, 0, 0, 1.5})
        parameter.Add("M2.5", New Double() {2.5, 4.5, 0.25, 0.5, 17, 0, 0, 2})
        parameter.Add("M3", New Double() {3, 5.5, 0.3, 0.5, 18, 0, 0, 2.5})
        parameter.Add("M4", New Double() {4, 7, 0.4, 0.75, 20, 0, 0, 3})
        parameter.Add("M5", New Double() {5, 8.5, 0.5, 0.75, 22, 0, 0, 4})
        parameter.Add("M6", New Double() {6, 10, 0.6, 1, 24, 0, 0, 5})
        parameter.Add("M8", New Double() {8, 13, 0.8, 1.25, 28, 0, 0, 6})
        parameter.Add("M10", New Double() {10, 16, 1, 1.5, 32, 0, 0, 8})
        parameter.Add("M12", New Double() {12, 18, 1.2, 1.75, 36, 0, 0, 10})
        parameter.Add("M14", New Double() {14, 21, 1.4, 2, 40, 40, 0, 12})
        parameter.Add("M16", New Double() {16, 24, 1.6, 2, 44, 44, 0, 14})
        parameter.Add("M20", New Double() {20, 30, 2, 2.5, 52, 52, 0, 17})
        parameter.Add("M24", New Double() {24, 36, 2.4, 3, 60, 60, 0, 19})
        parameter.Add("M30", New Double() {30, 45, 3, 3.5, 72, 72, 0, 22})
        parameter.Add("M36", New Double() {36, 54, 3.6, 4, 84, 84, 0, 27})
        parameter.Add("M42", New Double() {42, 63, 4.5, 5, 0, 96, 96, 32})
        parameter.Add("M48", New Double() {48, 72, 5, 5, 0, 108, 108, 36})
        parameter.Add("M56", New Double() {56, 84, 5.5, 6, 0, 124, 124, 41})
        parameter.Add("M64", New Double() {64, 96, 6, 6, 0, 140, 140, 46})
    End Sub

    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        Dim TempPara() As Double
        Dim sizeInfo() As Double
        Dim setok As Boolean

        setok = False

        ' Only the parameter row is tested below. sizeStr is stored before the test, so it holds
        ' the requested key even when setSize returns False.
        TempPara = parameter(strSize)
        sizeInfo = Common.SIZE.Item(strSize)
        sizeStr = strSize

        If TempPara IsNot Nothing Then
            ' Pitch, screw size and taniKei come from the shared Common.SIZE row, not from this
            ' class's tables.
            pich = sizeInfo(0)
            screwSize = sizeInfo(1)
            taniKei = sizeInfo(2)

            atamaTakasa = TempPara(0)
            atamaKei = TempPara(1)
            atamaMentori = TempPara(2)
            mentori = TempPara(3)

            nejibuNagasa1 = TempPara(4)
            nejibuNagasa2 = TempPara(5)
            nejibuNagasa3 = TempPara(6)
            nimenHabaS = TempPara(7)
            ' nejiNagasa is reset from the base class's initial length each time a size is chosen,
            ' and thickness is zeroed below.
            nejiNagasa = setInitializeLength()

            pich2 = pich * 2
            pich3 = pich * 3
            thickness = 0

            setok = True
        End If

        Return setok
    End Function

    Public Overrides Sub settingNejibuNagasa(ByVal length As Double)
        nejibuNagasa = getNejibuNagasa(length)
        ' Example: M10 with length 50 falls in the first band, so nejibuNagasa is 32 and the
        ' thread starts at 18.
        nejikaishiIchi = length - nejibuNagasa
    End Sub


    Public Overrides Function getNejibuNagasa(ByVal length As Double) As Double

        Dim retNejibu As Double = 0

        ' A boundary value belongs to the lower band: 125 uses band 1 and 200 uses band 2. Lengths
        ' above 400 match no branch and give 0. Example: M14 at length 150 returns 40.
        If (length <= 125) Then
            retNejibu = nejibuNagasa1
        ElseIf (125 < length And length <= 200) Then
            retNejibu = nejibuNagasa2
        ElseIf (200 < length And length <= 400) Then
            retNejibu = nejibuNagasa3
        End If
        Return retNejibu

    End Function

    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))
        ' The head side view hangs below y = 0, running from the top line down to y =
        ' -atamaTakasa. The chamfer narrows the far face by atamaMentori on each side. Example for
        ' M3: radius 2.75, narrowed half-width 2.45, straight sides ending at -2.7, and the face
        ' at -3.
        Dim atamaHankei As Double = atamaKei / 2
        Dim HangiHosei As Double = atamaHankei - atamaMentori

        Dim tempHeight As Double = atamaTakasa
        Dim LineHeight As Double

        LineHeight = tempHeight - atamaMentori


        list.Add(New Group)

        list.Add(New Line(-atamaHankei, 0, atamaHankei, 0, CaeLineType.caeLineTypeContinuos, LineWidth.Solid)) '頭図の直線
        list.Add(New Line(-HangiHosei, -tempHeight, HangiHosei, -tempHeight, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        ' This thin line marks where the chamfer starts. The last two lines are the chamfer
        ' diagonals that join it to the narrowed face.
        list.Add(New Line(-atamaHankei, -LineHeight, atamaHankei, -LineHeight, CaeLineType.caeLineTypeContinuos, LineWidth.Thin)) ''ネジ径外
        list.Add(New Line(atamaHankei, 0, atamaHankei, -LineHeight, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(-atamaHankei, 0, -atamaHankei, -LineHeight, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(-HangiHosei, -tempHeight, -atamaHankei, -LineHeight, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(HangiHosei, -tempHeight, atamaHankei, -LineHeight, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        ' The MaleThread drawing is added inside the same group, so the head and shank elements
        ' sit between one Group and its GroupEnd.
        Call MyBase.setDrawingList(list)
        list.Add(New GroupEnd(True))
    End Sub

    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        Dim from, p1 As Position
        Dim el As New Element
        Dim sokeikei As Double = nimenHabaS

        list.Add(New Group)

        ' The first vertex sits on the y axis at radius (S/2)/cos 30°. The first edge runs to
        ' (S/2, (S/2)·tan 30°), which lies at the same radius. For M3 (S = 2.5) these are about
        ' (0, 1.443) and (1.25, 0.722).
        p1.px = 0.0
        p1.py = (sokeikei / 2) / Math.Cos(Math.PI * 30 / 180)
        from.px = sokeikei / 2
        from.py = (sokeikei / 2) * Math.Tan(Math.PI * 30 / 180)
        list.Add(New Line(p1.px, p1.py, from.px, from.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        ' Each following step keeps the previous point in from and rotates p1 by 60° with the
        ' Element helper. That adds five edges after the first, six in all.
        from = p1
        el.点回転(p1, Math.PI * 60 / 180) '1
        list.Add(New Line(p1.px, p1.py, from.px, from.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        from = p1
        el.点回転(p1, Math.PI * 60 / 180) '2
        list.Add(New Line(p1.px, p1.py, from.px, from.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        from = p1
        el.点回転(p1, Math.PI * 60 / 180) '3
        list.Add(New Line(p1.px, p1.py, from.px, from.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        from = p1
        el.点回転(p1, Math.PI * 60 / 180) '4
        list.Add(New Line(p1.px, p1.py, from.px, from.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        from = p1
        el.点回転(p1, Math.PI * 60 / 180) '5
        list.Add(New Line(p1.px, p1.py, from.px, from.py, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        ' Outer head circle at half of atamaKei, followed by a thin circle inset by the head
        ' chamfer.
        list.Add(New Arc(0.0, 0.0, (atamaKei / 2), 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        '2016/1/12 座ぐりがある場合は、ユーザ線になる 
        list.Add(New Arc(0.0, 0.0, (atamaKei / 2) - atamaMentori, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
        list.Add(New GroupEnd(True))
    End Sub

    ''' <summary>
    ''' Both bounds return the head diameter, for example 5.5 for M3.
    ''' </summary>
    Public Overrides Function getDiameterMin() As Double
        Return atamaKei
    End Function

    Public Overrides Function getDiameterMax() As Double
        Return atamaKei
    End Function

End Class
