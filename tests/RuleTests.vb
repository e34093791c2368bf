''' <summary>
''' The rules, branches and error paths the jobs rest on.
''' </summary>
Public Class RuleTests

    Public Sub New()
        Common.parameter = New ParameterClass
        Common.線種構成 = Enum線種構成.全て実線
    End Sub

    <Fact>
    Public Sub LengthChoiceBetweenNominalAndFullThread()
        Dim bolt As New BoltJA()
        ' Longer than the target: the shorter candidate that passes it wins, ties to nominal.
        Assert.True(bolt.selectNejiTypeUp(10, 12, 11))
        Assert.False(bolt.selectNejiTypeUp(10, 12, 12))
        Assert.False(bolt.selectNejiTypeUp(10, 12, 9))
        Assert.True(bolt.selectNejiTypeUp(10, 0, 12))
        ' Shorter than the current length: the longer candidate under it wins; 0 is no candidate.
        Assert.True(bolt.selectNejiTypeDown(14, 10, 12))
        Assert.False(bolt.selectNejiTypeDown(14, 10, 16))
        ' Blind hole: the longest that fits its depth, or the only one; if none fits, the shorter.
        Assert.True(bolt.selectNejiTypeTapBlind(20, 0, 20))
        Assert.False(bolt.selectNejiTypeTapBlind(20, 20, 16))
        Assert.False(bolt.selectNejiTypeTapBlind(20, 20, 25))
        Assert.False(bolt.selectNejiTypeTapBlind(3, 25, 30))
    End Sub

    <Fact>
    Public Sub CircleLineIntersectionAndArcMirror()
        Dim circle As MathCircle
        circle.r = 15.0
        Dim line As MathLine
        Dim p As MathPoint
        line.SetPoint(10, 0, 10, 10)
        Assert.True(MathClass.円と直線の交点(line, circle, p))
        Assert.Equal(11.18, p.py, 2)
        ' A line that misses the circle, or meets it only behind its start, finds nothing.
        line.SetPoint(20, 0, 20, 10)
        Assert.False(MathClass.円と直線の交点(line, circle, p))
        line.SetPoint(0, 20, 0, 30)
        Assert.False(MathClass.円と直線の交点(line, circle, p))

        ' Mirrored across the Y axis, the quarter arc from 0 to π/2 runs from π/2 to π.
        Dim arc As MathArc
        arc.srad = 0
        arc.erad = Math.PI / 2
        Dim mirrored As MathArc = MathClass.円弧Y軸ミラー(arc)
        Assert.Equal(Math.PI / 2, mirrored.srad, 6)
        Assert.Equal(Math.PI, mirrored.erad, 6)
    End Sub

    <Fact>
    Public Sub IncompleteThreadAllowanceLengthensTheScrew()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = JobTests.StartWith("六角ボルト", s)
        s.addHoleThrough(bolt, 11)
        ' 11 plus two pitches is 12, which 12 does not pass, so 14 is taken.
        Assert.Equal(14.0, bolt.nejiNagasa)

        ' Unchecked before the screw is added, the plate alone counts.
        Common.parameter.不完全ネジ部考慮 = False
        s = New ScrewSet("図面1", "図象1")
        bolt = JobTests.StartWith("六角ボルト", s)
        s.addHoleThrough(bolt, 11)
        Assert.Equal(12.0, bolt.nejiNagasa)
        Assert.True(bolt.zenNeji)
    End Sub

    <Fact>
    Public Sub ThreadSplitAroundThePlate()
        ' Washer, plate and nut: the shank is drawn beside the plate and below the nut.
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = JobTests.StartWith("六角ボルト", s)
        s.addSpringWasher2(bolt)
        s.addHoleThrough(bolt, 10)
        s.addNutJA1(bolt)
        s.setOfset()
        s.setNeji()
        Assert.True(bolt.nejiBunkatu)
        Assert.Equal(0.7, bolt.nejiPy1, 6)
        Assert.Equal(10.7, bolt.nejiPy2, 6)
        Assert.Equal(13.1, bolt.nejiPy3, 6)

        ' Without the nut the shank starts below the washer.
        s.delete()
        s.setOfset()
        s.setNeji()
        Assert.False(bolt.nejiBunkatu)
        Assert.Equal(0.7, bolt.nejiPy1, 6)

        ' A countersunk head sinks into the plate: a plate thinner than the head cancels the split.
        s = New ScrewSet("図面1", "図象1")
        Dim dish As MaleThread = JobTests.StartWith("サラ小ねじ", s)
        s.changeSize("M3", "")
        s.addHoleThrough(dish, 1)
        s.addNutJA1(dish)
        s.setOfset()
        s.setNeji()
        Assert.False(dish.nejiBunkatu)
        Assert.Equal(3.4, dish.nejiPy1, 6)
    End Sub

    <Theory>
    <InlineData(Enumボルト穴等級.等級１, 1.6)>
    <InlineData(Enumボルト穴等級.等級２, 1.7)>
    <InlineData(Enumボルト穴等級.等級３, 1.8)>
    Public Sub HoleGradeChoosesTheDiameter(ByVal grade As Enumボルト穴等級, ByVal halfWidth As Double)
        Common.parameter.ボルト穴等級 = grade
        Dim hole As New HoleThrough()
        hole.setSize("M3")
        hole.setAtusa(10)
        Dim list As New List(Of Element)
        hole.setDrawingList(list)

        Dim wall As Line = CType(list(1), Line)
        Assert.Equal(halfWidth, wall.StartPoint.px, 6)
        Assert.Equal(10.0, wall.EndPoint.py)
    End Sub

    <Fact>
    Public Sub CounterBoreWallsAtHalfItsDiameterDownToTheChosenDepth()
        Dim hole As New CounterBore()
        hole.setAtusa(3)
        Dim list As New List(Of Element)
        hole.setDrawingList(list)
        Dim wall As Line = CType(list(1), Line)
        Assert.Equal(3.25, wall.StartPoint.px)
        Assert.Equal(3.25, wall.EndPoint.px)
        Assert.Equal(3.3, wall.EndPoint.py)

        Common.parameter.座グリ穴深さ = Enum座グリ穴深さ.浅い
        list.Clear()
        hole.setDrawingList(list)
        Assert.Equal(2.7, CType(list(1), Line).EndPoint.py)
    End Sub

    <Fact>
    Public Sub PlateDrawnDottedWhenChosen()
        Common.線種構成 = Enum線種構成.板部点線
        Dim s As New ScrewSet("図面1", "図象1")
        s.addHoleThrough(Nothing, 10)
        s.changeSize("M3", "")

        Dim entities As List(Of Object) = JobTests.Drawn(Sub() s.作図実行(0, 0, 0, Enum六角向き.向き１))

        Dim wall As CAE2D.Line = CType(entities(0), CAE2D.Line)
        Assert.Equal(CInt(CaeLineType.caeLineTypeDotted), wall.LineType)
        Assert.Equal(CInt(Common.parameter.細線), wall.LineWidth)
    End Sub

    <Fact>
    Public Sub LengthLimits()
        ' 短く stops where the tip would end inside the nut.
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = JobTests.StartWith("六角ボルト", s)
        s.addHoleThrough(bolt, 10)
        s.addNutJA1(bolt)
        Assert.Equal(14.0, bolt.nejiNagasa)
        Assert.False(s.nejiChangeShort2())
        Assert.Equal(14.0, bolt.nejiNagasa)

        ' 長く stops at the depth of a blind tapped hole.
        s = New ScrewSet("図面1", "図象1")
        bolt = JobTests.StartWith("六角ボルト", s)
        s.addBoltTapBlind(bolt, 20)
        Assert.Equal(20.0, bolt.nejiNagasa)
        Assert.False(s.nejiChangeLong())
        Assert.Equal(20.0, bolt.nejiNagasa)
    End Sub

    <Fact>
    Public Sub TappedHoleMarginWhenTheTipEndsInside()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = JobTests.StartWith("六角ボルト", s)
        s.addBoltTap(bolt, 20)
        While bolt.nejiNagasa > 16 AndAlso s.nejiChangeShort2()
        End While

        Dim info As NejInformation = s.getNejiInfo()
        Assert.False(info.tap状態)
        Assert.Equal(16.0, info.ネジ込み量)
        Assert.Equal(4.0, info.タップ余裕シロ)
    End Sub

    <Fact>
    Public Sub TopViewDrawsWiderItemsWhole()
        ' A washer wider than the head's corners is drawn as its outer circle alone.
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = JobTests.StartWith("六角ボルト", s)
        s.addPlainWasherNormalA(bolt)
        Dim entities As List(Of Object) = JobTests.Drawn(Sub() s.作図実行上面(0, 0, 0))
        Dim washer As CAE2D.Arc = Assert.IsType(Of CAE2D.Arc)(entities(0))
        Assert.Equal(3.5, washer.Radius)
        Assert.Equal(1, CType(entities(1), CAE2D.Group).Members.Length)

        ' A washer alone shows its hole too.
        s = New ScrewSet("図面1", "図象1")
        s.addPlainWasherNormalA(Nothing)
        s.changeSize("M3", "")
        entities = JobTests.Drawn(Sub() s.作図実行上面(0, 0, 0))
        Assert.Equal(3, entities.Count)
        Assert.Equal(1.6, CType(entities(1), CAE2D.Arc).Radius, 6)
    End Sub

    <Fact>
    Public Sub StartWithoutPointsDrawsIntoTheActivePicture()
        Dim s As New ScrewSet("未確定", "未確定")
        s.addNutJA1(Nothing)
        Dim entities As List(Of Object) = JobTests.Drawn(Sub() s.作図実行上面(0, 0, 0))
        Assert.IsType(Of CAE2D.Group)(entities.Last)
    End Sub

End Class
