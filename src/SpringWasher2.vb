''' <summary>
''' Models a spring washer as an InternalThread part. A size table gives the outer diameter, inner
''' diameter and thickness for each metric size, and setSize copies one row into the fields and the
''' base thickness. setDrawingList draws the side section at the part's ofset. The two
''' setDrawingListTop overloads draw the top view either as full circles or as six clipped arcs.
''' Both diameter queries return the outer diameter, which ScrewSet's top-view logic compares across
''' parts.
''' </summary>
Public Class SpringWasher2
    Inherits InternalThread

    ''' <summary>
    ''' atusaT, gaikeiD and naikeiD are filled by setSize; taikakuE is never set in the code shown.
    ''' </summary>
    Dim atusaT As Double = 0
    Dim gaikeiD As Double = 0
    Dim naikeiD As Double = 0
    Dim taikakuE As Double = 0
    Dim position As TypesNutPosition = TypesNutPosition.Unknown

    Sub New()
        ' Ana rather than Neji, so setOfset leaves the washer out of the threaded span.
        screwFeature = ScrewFeature.Ana
        setParameter()
    End Sub

    Public Sub New(ByVal size As Double)
        MyBase.New(size)
        screwFeature = ScrewFeature.Ana
        setParameter()
    End Sub

    ''' <summary>
    ''' The trailing newline keeps names apart when changeSize appends several of them to its
    ''' message.
    ''' </summary>
    Public Overrides Function getScrewName() As String
        Dim rtMsg As String
        rtMsg = "ばね座金-２号(JIS B 1251)"
        rtMsg += Environment.NewLine

        Return rtMsg
    End Function

    Private Sub setParameter()

        ' Holds the same keys as the parameter table below.
        sizeList = New ArrayList From {
            "M2", "M2.5", "M3", "M4", "M5", "M6",
            "M8", "M10", "M12", "M14", "M16", "M20",
            "M24", "M30", "M36"
        }

        parameter.Add("M2", {4.4, 2.1, 0.5})      '外径 内径 厚さ
        parameter.Add("M2.5", {5.2, 2.6, 0.6})
        parameter.Add("M3", {5.9, 3.1, 0.7})
        parameter.Add("M4", {7.6, 4.1, 1})
        parameter.Add("M5", {9.2, 5.1, 1.3})
        parameter.Add("M6", {12.2, 6.1, 1.5})
        parameter.Add("M8", {15.4, 8.2, 2})
        parameter.Add("M10", {18.4, 10.2, 2.5})
        parameter.Add("M12", {21.5, 12.2, 3})
        parameter.Add("M14", {24.5, 14.2, 3.5})
        parameter.Add("M16", {28, 16.2, 4})
        parameter.Add("M20", {33.8, 20.2, 5.1})
        parameter.Add("M24", {40.3, 24.5, 5.9})
        parameter.Add("M30", {49.9, 30.5, 7.5})
        parameter.Add("M36", {59.1, 36.5, 9})

    End Sub

    ''' <summary>
    ''' Looks up the table row and the common size entry, taking screwSize from index 1 of the
    ''' common entry. sizeStr is stored even when no row is found, and True is returned only when a
    ''' row exists.
    ''' </summary>
    Overrides Function setSize(ByVal strSize As String) As Boolean
        Dim rtFlg As Boolean = False
        Dim data As Double()
        data = parameter(strSize)

        Dim screw_data As Double()
        screw_data = Common.SIZE(strSize)

        sizeStr = strSize
        If (data IsNot Nothing) Then
            screwSize = screw_data(1)

            gaikeiD = data(0)
            naikeiD = data(1)
            atusaT = data(2)       '厚さ

            ' Gives the base thickness field the table thickness.
            thickness = atusaT

            rtFlg = True
        End If
        Return rtFlg
    End Function

    ''' <summary>
    ''' Draws a rectangle from -R to R between ofset and ofset + thickness, with two parallel
    ''' slanted lines B = thickness·tan 30° apart. Example M5: R 4.6, thickness 1.3, B ≈ 0.75.
    ''' </summary>
    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))
        list.Add(New Group())

        Dim R As Double = gaikeiD / 2
        Dim B As Double = atusaT * Math.Tan(30 / 180 * Math.PI)
        Dim Y1 As Double = ofset
        Dim Y3 As Double = atusaT
        Dim Y2 As Double = Y3 + Y1

        list.Add(New Line(-R, Y1, +R, Y1, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(-R, Y2, +R, Y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(-R, Y1, -R, Y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(R, Y1, R, Y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(B, Y1, 0, Y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Line(0, Y1, -B, Y2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        list.Add(New GroupEnd())

    End Sub

    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)
        '円
        list.Add(New Group())
        list.Add(New Arc(0, 0, gaikeiD / 2, 0 / 180 * Math.PI, 360 / 180 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        ' The inner circle is drawn only when the washer is the only part.
        If isOnly Then
            list.Add(New Arc(0, 0, naikeiD / 2, 0 / 180 * Math.PI, 360 / 180 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        End If
        list.Add(New GroupEnd())
    End Sub

    ''' <summary>
    ''' Draws six arcs of the outer circle, each spanning ±acos(r1/R) and turned 60° from the one
    ''' before. ScrewSet calls this only when minD is below gaikeiD, so r1/R stays under 1. Example:
    ''' minD 5, R 4.6 gives about ±57°. maxD is not used.
    ''' </summary>
    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal minD As Double, ByVal maxD As Double)
        Dim R As Double = gaikeiD / 2
        Dim r1 As Double = minD / 2

        Dim rad1, rad2, rad3 As Double

        rad1 = -Math.Acos(r1 / R)
        rad2 = Math.Acos(r1 / R)
        rad3 = 60 / 180 * Math.PI

        list.Add(New Group())
        list.Add(New Arc(0, 0, gaikeiD / 2, rad1, rad2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        rad1 += rad3
        rad2 += rad3
        list.Add(New Arc(0, 0, gaikeiD / 2, rad1, rad2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        rad1 += rad3
        rad2 += rad3
        list.Add(New Arc(0, 0, gaikeiD / 2, rad1, rad2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        rad1 += rad3
        rad2 += rad3
        list.Add(New Arc(0, 0, gaikeiD / 2, rad1, rad2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        rad1 += rad3
        rad2 += rad3
        list.Add(New Arc(0, 0, gaikeiD / 2, rad1, rad2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        rad1 += rad3
        rad2 += rad3
        list.Add(New Arc(0, 0, gaikeiD / 2, rad1, rad2, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

        list.Add(New GroupEnd())

    End Sub

    ''' <summary>
    ''' Both diameter queries return gaikeiD, so the washer appears as a single width in ScrewSet's
    ''' comparisons.
    ''' </summary>
    Public Overrides Function getDiameterMin() As Double
        getDiameterMin = gaikeiD
    End Function

    Public Overrides Function getDiameterMax() As Double
        getDiameterMax = gaikeiD
    End Function

End Class
