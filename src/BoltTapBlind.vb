''' <summary>
''' Models a blind tapped hole in a plate. The constructors mark it as a threaded, stop-ended
''' feature whose thickness may change. setSize takes pitch, screw size and naikei from Common.SIZE,
''' and setAtusa sets the tapped depth. setDrawingList draws the drilled hole, extended past the
''' thread by a pitch count from Common.parameter and closed by a 30°-based point, together with the
''' thread lines. setDrawingListTop draws the two matching circles.
''' </summary>
Public Class BoltTapBlind
    Inherits Plate


    ''' <summary>
    ''' naikei is the drilled diameter from index 2 of the Common.SIZE row. After setAtusa, fukasa
    ''' and thickness both hold the tapped depth.
    ''' </summary>
    Private naikei As Double = 0
    Private pich As Double = 0
    Private fukasa As Double = 0
    Private pich2 As Double = 0
    ''' <summary>
    ''' Set to four pitches in setSize.
    ''' </summary>
    Private shitaanaFukasa As Double = 0
    Private chgInfo As String = ""

    Public Sub New()
        MyBase.New()
        Me.screwFeature = ScrewFeature.Neji
        Me.anaTomari = True '穴止まり
        Me.changeThickness = True
        setParameter()
    End Sub

    Public Sub New(ByVal size As Double)
        MyBase.New(size)
        Me.screwFeature = ScrewFeature.Neji
        Me.anaTomari = True '穴止まり
        Me.changeThickness = True
        setParameter()

    End Sub

    'ネジ（ユーザー向け）
    Public Overrides Function getScrewName() As String
        Dim tempStr As String
        tempStr = "ネジ穴（止まり）"
        tempStr = tempStr + System.Environment.NewLine
        Return tempStr
    End Function

    Private Sub setParameter()
        ' キー   ピッチ  素寸法 ネジサイズ    
        sizeList = New ArrayList({"M1.6", "M2", "M2.5", "M3", "M4", "M5", "M6", "M8", "M10", "M12", "M14", "M16", "M20", "M24", "M30", "M36", "M42", "M48", "M56", "M64"})

        ' Every size maps to a single 0. setSize checks Common.SIZE and does not read this table.
        parameter.Add("M1.6", New Double() {0})
        parameter.Add("M2", New Double() {0})
        parameter.Add("M2.5", New Double() {0})
        parameter.Add("M3", New Double() {0})
        parameter.Add("M4", New Double() {0})
        parameter.Add("M5", New Double() {0})
        parameter.Add("M6", New Double() {0})
        parameter.Add("M8", New Double() {0})
        parameter.Add("M10", New Double() {0})
        parameter.Add("M12", New Double() {0})
        parameter.Add("M14", New Double() {0})
        parameter.Add("M16", New Double() {0})
        parameter.Add("M20", New Double() {0})
        parameter.Add("M24", New Double() {0})
        parameter.Add("M30", New Double() {0})
        parameter.Add("M36", New Double() {0})
        parameter.Add("M42", New Double() {0})
        parameter.Add("M48", New Double() {0})
        parameter.Add("M56", New Double() {0})
        parameter.Add("M64", New Double() {0})
    End Sub

    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        Dim sizeInfo() As Double
        Dim setok As Boolean

        setok = False

        sizeInfo = Common.SIZE.Item(strSize)
        sizeStr = strSize


        ' setSize fails only when Common.SIZE yields Nothing for the key. sizeStr is stored first
        ' in either case.
        If sizeInfo IsNot Nothing Then
            pich = sizeInfo(0)
            screwSize = sizeInfo(1)
            naikei = sizeInfo(2)

            pich2 = pich * 2
            shitaanaFukasa = pich * 4


            setok = True
        End If

        Return setok
    End Function


#Region "板厚の変更"


    Public Overrides Function setAtusa(ByVal temp As Double) As Boolean

        Dim setOK As Boolean = True
        ' Any depth is accepted and the result is always True. The depth becomes thickness, which
        ' setDrawingList uses as the end of the thread.
        fukasa = temp
        thickness = fukasa
        Return setOK

    End Function

#End Region

    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))
        Dim naikeiHalf As Double = naikei / 2
        Dim screwSizeHalf As Double = screwSize / 2
        Dim kiriSakiTakasa As Double = naikeiHalf * Math.Tan(Math.PI * 30 / 180) 'ボアカット(30度）
        ' The drilled depth is the thread depth plus Common.parameter.下穴深さピッチ数 pitches. For
        ' example, depth 10, pitch 1.5 and a count of 3 give 14.5. The point height above is
        ' naikeiHalf·tan 30°, about 0.577 × naikeiHalf.
        Dim setHeight As Double = thickness + Common.parameter.下穴深さピッチ数 * pich

        Dim FaceLine As LineWidth
        Dim FaceLine2 As LineWidth

        Dim lineType As CaeLineType
        ' When every line is solid, hole lines are drawn thick and thread lines thin. Otherwise
        ' all lines are dotted and thin.
        If Common.線種構成 = Enum線種構成.全て実線 Then
            lineType = CaeLineType.caeLineTypeContinuos
            FaceLine = LineWidth.Thin
            FaceLine2 = LineWidth.Solid
        Else
            lineType = CaeLineType.caeLineTypeDotted
            FaceLine = LineWidth.Thin
            FaceLine2 = LineWidth.Thin
        End If


        list.Add(New Group)

        ' This view grows in +y from the surface at y = 0. It draws the drilled walls, the bottom
        ' line, and two point edges that meet on the axis.
        list.Add(New Line(naikeiHalf, 0, naikeiHalf, setHeight, lineType, FaceLine2))
        list.Add(New Line(-naikeiHalf, 0, -naikeiHalf, setHeight, lineType, FaceLine2))
        list.Add(New Line(naikeiHalf, setHeight, -naikeiHalf, setHeight, lineType, FaceLine2))
        list.Add(New Line(naikeiHalf, setHeight, 0, setHeight + kiriSakiTakasa, lineType, FaceLine2))
        list.Add(New Line(-naikeiHalf, setHeight, 0, setHeight + kiriSakiTakasa, lineType, FaceLine2))
        ' Thread walls and thread bottom sit at the screw size diameter and end at thickness
        ' rather than setHeight.
        list.Add(New Line(screwSizeHalf, 0, screwSizeHalf, thickness, lineType, FaceLine))
        list.Add(New Line(-screwSizeHalf, 0, -screwSizeHalf, thickness, lineType, FaceLine))
        list.Add(New Line(screwSizeHalf, thickness, -screwSizeHalf, thickness, lineType, FaceLine))
        list.Add(New GroupEnd)
    End Sub

    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        list.Add(New Group)
        ' Solid circle for the drilled diameter and thin circle for the screw size diameter.
        list.Add(New Arc(0.0, 0.0, naikei / 2, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Arc(0.0, 0.0, screwSize / 2, 0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
        list.Add(New GroupEnd(True))
    End Sub

End Class
