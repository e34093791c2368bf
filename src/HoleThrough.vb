''' <summary>
''' Models a hole through a plate. It keeps three candidate diameters and a plate height for the
''' current size name, and adds drawing elements for a side section and a top view. The constructors
''' set the feature flags, fill the size list and table, and select M1.6. setSize and setAtusa
''' change size and height later. Both drawing methods take their radius from getAnaSize, which
''' reads the bolt-hole grade from Common.parameter at draw time rather than storing it.
''' </summary>
Public Class HoleThrough
    Inherits Plate

    ''' <summary>
    ''' The three candidate diameters, taken by setSize from elements 0 to 2 of the parameterAna
    ''' entry; getAnaSize returns one of them.
    ''' </summary>
    Private kiriAna1 As Double = 0
    Private kiriAna2 As Double = 0
    Private kiriAna3 As Double = 0
    ''' <summary>
    ''' Height of the side-view lines; setAtusa also copies it into the inherited thickness.
    ''' </summary>
    Private atsusa As Double = 0

    Sub New()
        screwFeature = ScrewFeature.Ana
        anaTomari = False
        changeThickness = True
        setParameter()
        ' M1.6 stays selected until setSize is called again.
        setSize("M1.6")
    End Sub
    Sub New(ByVal size As Double)
        MyBase.New(size)
        screwFeature = ScrewFeature.Ana
        anaTomari = False
        changeThickness = True
        setParameter()
        setSize("M1.6")
    End Sub
    Public Overrides Function getScrewName() As String
        Dim str As String = "キリ穴"
        str = str & System.Environment.NewLine
        Return str
    End Function

    Private Sub setParameter()
        ' sizeList runs from smallest to largest, and each of its names has a single-element array
        ' in parameter.
        sizeList = New ArrayList From {"M1.6", "M2", "M2.5", "M3", "M4", "M5", "M6", "M8", "M10", "M12", "M14", "M16", "M20", "M24", "M30", "M36", "M42", "M48", "M56", "M64"}
        parameter.Add("M1.6", {2.0})
        parameter.Add("M2", {2.6})
        parameter.Add("M2.5", {3.1})
        parameter.Add("M3", {3.6})
        parameter.Add("M4", {4.8})
        parameter.Add("M5", {5.8})
        parameter.Add("M6", {7.0})
        parameter.Add("M8", {10.0})
        parameter.Add("M10", {12.0})
        parameter.Add("M12", {14.5})
        parameter.Add("M14", {16.5})
        parameter.Add("M16", {18.5})
        parameter.Add("M20", {24.0})
        parameter.Add("M24", {28.0})
        parameter.Add("M30", {35.0})
        parameter.Add("M36", {42.0})
        parameter.Add("M42", {48.0})
        parameter.Add("M48", {56.0})
        parameter.Add("M56", {66.0})
        parameter.Add("M64", {74.0})
    End Sub
    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        Dim value() As Double
        Dim value2() As Double
        Dim bRet As Boolean = False
        value = parameterAna.Item(strSize)
        value2 = Common.SIZE(strSize)
        ' sizeStr is assigned before the Nothing check, so when the lookup yields Nothing the name
        ' changes while screwSize and the three diameters keep their earlier values.
        sizeStr = strSize
        If value IsNot Nothing Then
            screwSize = value2(1)
            kiriAna1 = value(0)
            kiriAna2 = value(1)
            kiriAna3 = value(2)
            bRet = True
        End If
        Return bRet
    End Function

    Public Overrides Function setAtusa(ByVal temp As Double) As Boolean
        Dim bRet As Boolean = True
        atsusa = temp
        thickness = atsusa
        Return bRet
    End Function

    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))
        ' Radius of the chosen diameter; e.g. a diameter of 5.5 puts the two side lines at x =
        ' ±2.75, running from y = 0 up to atsusa.
        Dim tempAnaSize As Double = getAnaSize() / 2
        Dim lineType As CaeLineType
        Dim lineWidth, lineWidth2 As LineWidth
        If Common.線種構成 = Enum線種構成.全て実線 Then
            lineType = CaeLineType.caeLineTypeContinuos
            lineWidth2 = LineWidth.Thin
            lineWidth = LineWidth.Solid
        Else
            lineType = CaeLineType.caeLineTypeDotted
            lineWidth2 = LineWidth.Thin
            lineWidth = LineWidth.Thin
        End If
        list.Add(New Group)
        list.Add(New Line(tempAnaSize, 0, tempAnaSize, atsusa, lineType, lineWidth))
        list.Add(New Line(-tempAnaSize, 0, -tempAnaSize, atsusa, lineType, lineWidth))
        list.Add(New GroupEnd)
    End Sub
    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        Dim tempAnaSize As Double = getAnaSize() / 2
        list.Add(New Group)
        list.Add(New Arc(0, 0, tempAnaSize, 0, Math.PI * 2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New GroupEnd(True))
    End Sub
    Private Function getAnaSize() As Double
        Dim anaSize As Double
        ' Grade 等級１ takes kiriAna1 and 等級２ takes kiriAna2; any other grade falls through to
        ' kiriAna3.
        If Common.parameter.ボルト穴等級 = Enumボルト穴等級.等級１ Then
            anaSize = kiriAna1
        ElseIf Common.parameter.ボルト穴等級 = Enumボルト穴等級.等級２ Then
            anaSize = kiriAna2
        Else
            anaSize = kiriAna3
        End If
        Return anaSize
    End Function
End Class
