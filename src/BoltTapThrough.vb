''' <summary>
''' Models a hole that is tapped through a plate and produces its drawing elements. The constructors
''' set the base flags and fill the size list. The parameterless constructor then selects M1.6.
''' setSize takes pich, screwSize and naikei from Common.SIZE, and setAtusa stores the depth. The
''' two drawing methods turn these stored values into a side view and a top view. Both drawing
''' methods read only fields that setSize and setAtusa write, so those calls must come first or
''' every line has zero width or height.
''' </summary>
Public Class BoltTapThrough
    Inherits Plate

    Dim naikei As Double = 0.0
    Dim pich As Double = 0.0
    ''' <summary>
    ''' atsusa sets the height of every side-view line. Only setAtusa writes it, and it also copies
    ''' the value into MyBase.thickness.
    ''' </summary>
    Dim atsusa As Double = 0.0

    Sub New()

        MyBase.screwFeature = ScrewFeature.Neji
        MyBase.anaTomari = False

        MyBase.changeThickness = True

        ' setParameter fills the size list before the default size is selected. setSize itself
        ' reads Common.SIZE, not the parameter table.
        setParameter()
        setSize("M1.6")
    End Sub

    ''' <summary>
    ''' This constructor selects no size, so pich, naikei and screwSize keep their defaults until a
    ''' caller runs setSize.
    ''' </summary>
    Sub New(ByVal size As Double)
        MyBase.New(size)

        MyBase.screwFeature = ScrewFeature.Neji
        MyBase.anaTomari = False

        MyBase.changeThickness = True

        setParameter()
    End Sub

    Public Overrides Function getScrewName() As String

        Dim strl As String = "ネジ穴貫通"

        strl = strl & System.Environment.NewLine

        Return strl

    End Function

    Private Sub setParameter()

        'リストに要素を追加
        MyBase.sizeList = New ArrayList
        ' The list holds twenty sizes from M1.6 to M64, and each one has a matching key in
        ' MyBase.parameter below.
        MyBase.sizeList.Add("M1.6")
        MyBase.sizeList.Add("M2")
        MyBase.sizeList.Add("M2.5")
        MyBase.sizeList.Add("M3")
        MyBase.sizeList.Add("M4")
        MyBase.sizeList.Add("M5")
        MyBase.sizeList.Add("M6")
        MyBase.sizeList.Add("M8")
        MyBase.sizeList.Add("M10")
        MyBase.sizeList.Add("M12")
        MyBase.sizeList.Add("M14")
        MyBase.sizeList.Add("M16")
        MyBase.sizeList.Add("M20")
        MyBase.sizeList.Add("M24")
        MyBase.sizeList.Add("M30")
        MyBase.sizeList.Add("M36")
        MyBase.sizeList.Add("M42")
        MyBase.sizeList.Add("M48")
        MyBase.sizeList.Add("M56")
        MyBase.sizeList.Add("M64")

        'Diction作成

        'ダミー値を入れておく
        MyBase.parameter.Add("M1.6", New Double() {0.0})
        ' Every entry holds a single 0.0 because setSize takes its dimensions from Common.SIZE
        ' instead of from this table.
        MyBase.parameter.Add("M2", New Double() {0.0})
        MyBase.parameter.Add("M2.5", New Double() {0.0})
        MyBase.parameter.Add("M3", New Double() {0.0})
        MyBase.parameter.Add("M4", New Double() {0.0})
        MyBase.parameter.Add("M5", New Double() {0.0})
        MyBase.parameter.Add("M6", New Double() {0.0})
        MyBase.parameter.Add("M8", New Double() {0.0})
        MyBase.parameter.Add("M10", New Double() {0.0})
        MyBase.parameter.Add("M12", New Double() {0.0})
        MyBase.parameter.Add("M14", New Double() {0.0})
        MyBase.parameter.Add("M16", New Double() {0.0})
        MyBase.parameter.Add("M20", New Double() {0.0})
        MyBase.parameter.Add("M24", New Double() {0.0})
        MyBase.parameter.Add("M30", New Double() {0.0})
        MyBase.parameter.Add("M36", New Double() {0.0})
        MyBase.parameter.Add("M42", New Double() {0.0})
        MyBase.parameter.Add("M48", New Double() {0.0})
        MyBase.parameter.Add("M56", New Double() {0.0})
        MyBase.parameter.Add("M64", New Double() {0.0})

    End Sub


    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        Dim rtn As Boolean = False

        ' When Common.SIZE gives Nothing, only sizeStr changes. The previous diameters are kept
        ' and False is returned.
        Dim sizeInfo() As Double = Common.SIZE(strSize)

        MyBase.sizeStr = strSize

        If sizeInfo IsNot Nothing Then
            ' Elements 0, 1 and 2 of the size info become pich, screwSize and naikei.
            pich = sizeInfo(0)
            MyBase.screwSize = sizeInfo(1)
            naikei = sizeInfo(2)

            rtn = True
        End If

        Return rtn

    End Function

    Public Overrides Function setAtusa(ByVal temp As Double) As Boolean
        Dim rtn As Boolean = True
        ' Any value is accepted and the result is always True. Zero or negative values go straight
        ' into the side-view line heights.
        atsusa = temp
        MyBase.thickness = atsusa
        Return rtn
    End Function


    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))

        ' The lines are mirrored about x = 0. For example, a screwSize of 3 puts the outer pair at
        ' x = ±1.5, each running from y = 0 to y = atsusa.
        Dim naikeiHalf As Double = naikei / 2.0
        Dim screwSizeHalf As Double = MyBase.screwSize / 2.0

        Dim lt As CaeLineType
        Dim ltNaikei As LineWidth
        Dim ltScrewSize As LineWidth

        'あたり線を書く
        If 線種構成 = Enum線種構成.全て実線 Then
            lt = CaeLineType.caeLineTypeContinuos
            ltScrewSize = LineWidth.Thin
            ltNaikei = LineWidth.Solid
        Else
            lt = CaeLineType.caeLineTypeDotted
            ltScrewSize = LineWidth.Thin
            ltNaikei = LineWidth.Thin
        End If

        list.Add(New Group)
        list.Add(New Line(naikeiHalf, 0.0, naikeiHalf, atsusa, lt, ltNaikei))
        list.Add(New Line(-naikeiHalf, 0.0, -naikeiHalf, atsusa, lt, ltNaikei))
        list.Add(New Line(screwSizeHalf, 0.0, screwSizeHalf, atsusa, lt, ltScrewSize))
        list.Add(New Line(-screwSizeHalf, 0.0, -screwSizeHalf, atsusa, lt, ltScrewSize))
        list.Add(New GroupEnd)

    End Sub

    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)

        list.Add(New Group)
        ' The top view is two full circles about the origin: naikei at Solid width and screwSize
        ' at Thin. Both are continuous whatever the line-style setting, and isOnly is not read.
        list.Add(New Arc(0.0, 0.0, naikei / 2.0, 0.0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Arc(0.0, 0.0, MyBase.screwSize / 2.0, 0.0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
        list.Add(New GroupEnd(True))
    End Sub

End Class
