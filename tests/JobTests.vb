''' <summary>
''' One test for each job of the tool, through ScrewSet and the parts as FormMain joins them.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class JobTests

    Public Sub New()
        ' Common.parameter and 線種構成 are shared by every part, so each test starts from defaults.
        Common.parameter = New ParameterClass
        Common.線種構成 = Enum線種構成.全て実線
    End Sub

    ''' <summary>
    ''' Adds a screw as its button does, then applies the first size of its list as the size box does.
    ''' </summary>
    Friend Shared Function StartWith(ByVal kind As String, ByVal s As ScrewSet) As MaleThread
        Dim screw As Screw = Nothing
        Select Case kind
            Case "六角ボルト" : screw = s.addBoltJA(New BoltJA().sizeName)
            Case "六角穴付ボルト" : screw = s.addBoltSocket(New BoltJA().sizeName)
            Case "なべ小ねじ" : screw = s.addPotSmallScrew(New PotSmallScrew().sizeName)
            Case "サラ小ねじ" : screw = s.addDishSmallScrew(New DishSmallScrew().sizeName)
        End Select
        s.changeSize(CStr(screw.sizeList(0)), "")
        Return CType(screw, MaleThread)
    End Function

    ''' <summary>
    ''' Runs a drawing and returns what it added to the stand-in's picture.
    ''' </summary>
    Friend Shared Function Drawn(ByVal draw As Action) As List(Of Object)
        Dim entities As List(Of Object) = New CAE2D.Application().Draws().ActiveDraw.ActivePicture.Entities
        Dim before As Integer = entities.Count
        draw()
        Return entities.Skip(before).ToList()
    End Function

    <Theory>
    <InlineData("六角ボルト", "M3", 5.0)>
    <InlineData("六角穴付ボルト", "M1.6", 2.5)>
    <InlineData("なべ小ねじ", "M2", 4.0)>
    <InlineData("サラ小ねじ", "M2", 5.0)>
    Public Sub MaleScrewStartsTheStack(ByVal kind As String, ByVal firstSize As String, ByVal length As Double)
        Dim s As New ScrewSet("図面1", "図象1")
        Dim screw As MaleThread = StartWith(kind, s)

        Assert.Equal(firstSize, s.getSize())
        Assert.Equal(length, screw.nejiNagasa)
        Assert.True(screw.zenNeji)
    End Sub

    <Fact>
    Public Sub PlateHoleRefitsScrewLength()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = StartWith("六角ボルト", s)

        ' Drilled hole 20: 20 plus two pitches is 21, and 25 is the next nominal length.
        s.addHoleThrough(bolt, 20)
        Assert.Equal(25.0, bolt.nejiNagasa)
        Assert.False(bolt.zenNeji)

        ' A tapped through hole is threaded from its top, so only a full thread fits.
        s.delete()
        s.addBoltTap(bolt, 20)
        Assert.Equal(25.0, bolt.nejiNagasa)
        Assert.True(bolt.zenNeji)

        ' A blind tapped hole takes the longest length within its depth.
        s.delete()
        s.addBoltTapBlind(bolt, 16)
        Assert.Equal(16.0, bolt.nejiNagasa)
        Assert.Equal(16.0, s.totalThickness)
    End Sub

    <Fact>
    Public Sub CounterBoreStartsAStack()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim hole As CounterBore = CType(s.addCounterBore(Nothing, 10), CounterBore)
        Assert.True(s.changeSize(CStr(hole.sizeList(0)), ""))

        Assert.Equal("M3", hole.sizeName)
        Assert.Equal(10.0, s.totalThickness)
        ' The depth drawn, 3.3 for M3 deep, is less than the plate, so no question is asked.
        Assert.True(hole.checkZaguriFukasa())
    End Sub

    <Fact>
    Public Sub WashersAndNutsAddUp()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = StartWith("六角ボルト", s)
        s.addSpringWasher2(bolt)
        s.addPlainWasherNormalA(bolt)
        s.addPlainWasherSmallA(bolt)
        s.addHoleThrough(bolt, 10)
        s.addNutJA1(bolt)
        s.addNutJA3(bolt)

        Dim ofsets As Double() = s.screwList.Select(Function(item) Math.Round(item.ofset, 6)).ToArray()
        Assert.Equal(New Double() {0, 0, 0.7, 1.2, 1.7, 11.7, 14.1}, ofsets)
        Assert.Equal(15.9, s.totalThickness, 6)
        ' The nuts are threaded from 11.7, so a 20 long bolt with its 12 thread reaches them.
        Assert.Equal(20.0, bolt.nejiNagasa)
        Assert.False(bolt.zenNeji)
    End Sub

    <Fact>
    Public Sub SizeChangeIsAllOrNothing()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = StartWith("六角ボルト", s)
        s.addSpringWasher2(bolt)
        s.addHoleThrough(bolt, 10)

        Dim msg As String = ""
        Assert.False(s.changeSize("M1.6", msg))
        Assert.Contains(New BoltJA().getScrewName(), msg)
        Assert.Contains(New SpringWasher2().getScrewName(), msg)
        Assert.DoesNotContain(New HoleThrough().getScrewName(), msg)
        Assert.All(s.screwList, Sub(item) Assert.Equal("M3", item.sizeName))

        Assert.True(s.changeSize("M8", msg))
        Assert.All(s.screwList, Sub(item) Assert.Equal("M8", item.sizeName))
        Assert.Equal(12.0, s.totalThickness)
    End Sub

    <Fact>
    Public Sub ScrewLengthShorterAndLonger()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = StartWith("六角ボルト", s)
        s.addHoleThrough(bolt, 10)
        Assert.Equal(12.0, bolt.nejiNagasa)

        Assert.True(s.nejiChangeShort2())
        Assert.Equal(10.0, bolt.nejiNagasa)
        Assert.True(s.nejiChangeLong())
        Assert.Equal(12.0, bolt.nejiNagasa)

        While s.nejiChangeLong()
        End While
        Assert.Equal(30.0, bolt.nejiNagasa)
        While s.nejiChangeShort2()
        End While
        Assert.Equal(5.0, bolt.nejiNagasa)
    End Sub

    <Fact>
    Public Sub DeleteLastItemOrAll()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = StartWith("六角ボルト", s)
        s.addHoleThrough(bolt, 20)
        s.addNutJA1(bolt)

        s.delete()
        Assert.Equal(2, s.screwList.Count)
        Assert.IsType(Of HoleThrough)(s.screwList.Last)
        Assert.Equal(20.0, s.totalThickness)

        s.allDelete()
        Assert.Empty(s.screwList)
    End Sub

    <Fact>
    Public Sub ResultsShowMargins()
        ' Drilled hole 10 and a nut: a 14 long bolt with its 12 thread.
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = StartWith("六角ボルト", s)
        s.addHoleThrough(bolt, 10)
        s.addNutJA1(bolt)
        Dim info As NejInformation = s.getNejiInfo()
        Assert.Equal(PlateType.キリ穴, info.板)
        Assert.Equal(3.0, info.size)
        Assert.Equal(0.5, info.pich)
        Assert.Equal(14.0, info.nejiNagasa)
        Assert.Equal(12.0, info.nejibuNagasa)
        Assert.Equal(8.0, info.頭側余裕シロ, 6)
        Assert.Equal(1.6, info.先側余裕シロ, 6)

        ' Tapped through hole 20: the tip passes the plate by 5.
        s = New ScrewSet("図面1", "図象1")
        bolt = StartWith("六角ボルト", s)
        s.addBoltTap(bolt, 20)
        info = s.getNejiInfo()
        Assert.Equal(PlateType.タップ穴, info.板)
        Assert.True(info.tap状態)
        Assert.Equal(5.0, info.先側余裕シロ)

        ' Blind tapped hole 3: the shortest bolt, 5, is longer than the hole.
        s = New ScrewSet("図面1", "図象1")
        bolt = StartWith("六角ボルト", s)
        s.addBoltTapBlind(bolt, 3)
        info = s.getNejiInfo()
        Assert.Equal(PlateType.タップ穴止まり, info.板)
        Assert.Equal(5.0, info.ネジ込み量)
        Assert.Equal(-2.0, info.タップ余裕シロ)
    End Sub

    <Fact>
    Public Sub SideViewDrawn()
        Common.parameter.太線 = caeLineWidth.caeLineWidthThick
        Common.parameter.細線 = caeLineWidth.caeLineWidthThin
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = StartWith("六角ボルト", s)
        s.addHoleThrough(bolt, 20)

        ' Start point (100, 50), turned a quarter: (x, y) becomes (100 - y, 50 + x).
        Dim entities As List(Of Object) = Drawn(Sub() s.作図実行(100, 50, Math.PI / 2, Enum六角向き.向き１))

        ' The head's six lines and the shank's six, grouped; the plate after the bolt is not drawn.
        Assert.Equal(13, entities.Count)
        Dim group As CAE2D.Group = Assert.IsType(Of CAE2D.Group)(entities.Last)
        Assert.Equal(12, group.Members.Length)
        Dim shank As CAE2D.Line = CType(entities(6), CAE2D.Line)
        AssertPoint(100, 48.5, shank.StartPoint)
        AssertPoint(75, 48.5, shank.EndPoint)
        Assert.Equal(CInt(caeLineWidth.caeLineWidthThick), shank.LineWidth)
        Assert.Equal(CInt(CaeLineType.caeLineTypeContinuos), shank.LineType)
        ' The thread's root line from 13 to the tip at 25 is thin.
        Dim root As CAE2D.Line = CType(entities(8), CAE2D.Line)
        AssertPoint(87, 48.7705, root.StartPoint)
        Assert.Equal(CInt(caeLineWidth.caeLineWidthThin), root.LineWidth)
    End Sub

    <Fact>
    Public Sub TopViewDrawn()
        Dim s As New ScrewSet("図面1", "図象1")
        Dim bolt As MaleThread = StartWith("六角ボルト", s)
        s.addSpringWasher2(bolt)

        Dim entities As List(Of Object) = Drawn(Sub() s.作図実行上面(10, 20, Math.PI / 2))

        ' The washer is hidden under the hexagon's flats, so six arcs of it show; then the six
        ' sides of the head, grouped with the washer's group.
        Assert.Equal(14, entities.Count)
        Dim arc As CAE2D.Arc = Assert.IsType(Of CAE2D.Arc)(entities(0))
        AssertPoint(10, 20, arc.Center)
        Assert.Equal(2.95, arc.Radius, 6)
        Dim half As Double = Math.Acos(2.75 / 2.95) * 180 / Math.PI
        Assert.Equal(90 - half, arc.StartDeg, 6)
        Assert.Equal(90 + half, arc.EndDeg, 6)
        Assert.Equal(6, CType(entities(6), CAE2D.Group).Members.Length)
        Dim side As CAE2D.Line = Assert.IsType(Of CAE2D.Line)(entities(7))
        AssertPoint(10 - 5.5 / 2 / Math.Cos(Math.PI / 6), 20, side.StartPoint)
        Assert.Equal(7, CType(entities(13), CAE2D.Group).Members.Length)
    End Sub

    <Fact>
    Public Sub SettingsKept()
        Try
            Common.parameter.太線 = caeLineWidth.caeLineWidthBold
            Common.parameter.下穴深さピッチ数 = 3
            Common.parameter.タップ穴止め注意表示 = False
            Common.save()
            Common.parameter = New ParameterClass

            Common.load()

            Assert.Equal(caeLineWidth.caeLineWidthBold, Common.parameter.太線)
            Assert.Equal(3.0, Common.parameter.下穴深さピッチ数)
            Assert.False(Common.parameter.タップ穴止め注意表示)
        Finally
            Common.parameter = New ParameterClass
            Common.save()
        End Try
    End Sub

    Friend Shared Sub AssertPoint(ByVal x As Double, ByVal y As Double, ByVal p As CAE2D.Point)
        Assert.Equal(x, p.X, 4)
        Assert.Equal(y, p.Y, 4)
    End Sub

End Class
