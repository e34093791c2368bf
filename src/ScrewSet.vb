''' <summary>
''' Keeps an ordered stack of Screw parts (fastener, washers, nuts, holes, plates) in screwList,
''' starting from the head, and works out positions, lengths and drawings from that order. Each add
''' method appends one part. Washer, nut and hole adds then call resetting, which reruns setOfset to
''' give every part a running ofset, recompute totalThickness, the threaded span and the plate span,
''' and then adjust the first MaleThread's length. Both drawing methods collect every part's
''' elements into the one drawManager and then pass it a base point. Many methods read
''' screwList.First, so the fastener must be added first and the list must not be empty when they
''' are called.
''' </summary>
Public Class ScrewSet

    ''' <summary>
    ''' Text that getPitch returns when the first part is not a MaleThread.
    ''' </summary>
    Private Const 未定義 As String = "―"
    ''' <summary>
    ''' Value -1 that setOfset writes into nejiStartThickness and nejiEndThickness first, so both
    ''' stay -1 when no Neji part exists; getNejiInfo tests for &gt;= 0 and passes the negative
    ''' value through.
    ''' </summary>
    Private Const nejiThicknessNon As Double = -1
    Private Const plateThicknessNon As Double = -1
    Private 図面名, 図象名 As String
    ''' <summary>
    ''' setPlatePostion fills プレート開始点 and プレート終了点 with the ofset span of the first Plate, and 要素終了点
    ''' with the far end of the last InternalThread; setNeji, getNejiInfo and nejiChangeShort2 read
    ''' them.
    ''' </summary>
    Private psx, psy, pex, pey, 板厚, プレート開始点, プレート終了点, 要素終了点, 傾き As Double
    ''' <summary>
    ''' Stacking order from the head downward; index 0 is taken as the fastener by the length, pitch
    ''' and drawing logic.
    ''' </summary>
    Public screwList As List(Of Screw) = New List(Of Screw)
    ''' <summary>
    ''' Replaced by setupSizelist and the setupSizelist* methods with a part's own size list.
    ''' </summary>
    Private sizeList As ArrayList
    ''' <summary>
    ''' The fastener add methods always overwrite this; every other add method sets it only while it
    ''' is still Nothing.
    ''' </summary>
    Public 基準要素 As Screw = Nothing
    ''' <summary>
    ''' Sum of getThickness over all parts, written by setOfset.
    ''' </summary>
    Public totalThickness As Double
    ''' <summary>
    ''' ofset at which the first Neji-feature part starts, or -1 when there is none.
    ''' </summary>
    Private nejiStartThickness As Double
    ''' <summary>
    ''' Far end (ofset + thickness) of the last Neji-feature part, or -1 when there is none.
    ''' </summary>
    Private nejiEndThickness As Double
    Private endTap As Boolean
    ''' <summary>
    ''' A single manager serves both drawing methods, and each of them appends to its 作図List.
    ''' </summary>
    Private drawManager As CAE2DManager = New CAE2DManager

    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Stores the two names that both drawing methods later pass to DrawForCAD.
    ''' </summary>
    Public Sub New(ByVal zumen As String, ByVal zuzou As String)
        図面名 = zumen
        図象名 = zuzou
    End Sub

    ''' <summary>
    ''' Side view: refreshes positions, draws every part except MaleThreads and the Plates that
    ''' follow one, then draws the first part last, sets the base point using プレート開始点, and draws.
    ''' </summary>
    Public Sub 作図実行(ByVal psx As Double, ByVal psy As Double, ByVal rad As Double, ByVal 向き As Enum六角向き)
        Dim nejiZumen As Boolean = False

        ' setOfset must run first, because it refreshes the ofsets and the plate span that setNeji
        ' reads to split the thread.
        setOfset()
        setNeji()

        For Each Item As Screw In screwList
            '雄ねじ判定
            If TypeOf Item Is MaleThread Then
                '図面に雄ねじを描く必要がある
                nejiZumen = True
            Else
                '雄ねじ後の板は描かない
                If nejiZumen And TypeOf Item Is Plate Then
                    Continue For
                End If

                Item.六角向き = 向き
                Item.setDrawingList(drawManager.作図List)
            End If
        Next
        ' A MaleThread causes screwList.First to be drawn, so the thread is assumed to be at index
        ' 0, and its elements come after those of every other part.
        If nejiZumen Then
            Dim firstItem As Screw = screwList.First
            firstItem.六角向き = 向き
            firstItem.setDrawingList(drawManager.作図List)
        End If

        'CAEマネージャーセット
        drawManager.set基準点(psx, psy, rad, プレート開始点)
        'すべて描画
        drawManager.DrawForCAD(図面名, 図象名)

    End Sub

    ''' <summary>
    ''' Top view: the first part is drawn last. A later part is drawn only when it is wider than
    ''' every later part drawn before it; it is drawn as clipped arcs when it lies between the first
    ''' part's min and max diameters, and in full when it is wider than the first part.
    ''' </summary>
    Public Sub 作図実行上面(ByVal psx As Double, ByVal psy As Double, ByVal rad As Double)

        Dim firstItem As Screw = screwList.First
        Dim drawnMaxD As Double = 0
        Dim maxD As Double = 0
        Dim minD As Double = 0
        Dim maxD_after As Double = 0
        Dim minD_after As Double = 0

        ' Stays True only for a single-part list, so that the lone part also draws its inner
        ' outline.
        Dim isOnly As Boolean = True
        If 1 < screwList.Count Then
            isOnly = False

            'ＭＭの最小最大
            minD = firstItem.getDiameterMin
            maxD = firstItem.getDiameterMax

            For Each Item As Screw In screwList
                If Item Is screwList.First Then
                Else
                    '次の要素の最小最大
                    maxD_after = Item.getDiameterMax
                    minD_after = Item.getDiameterMin

                    ' minD and maxD always belong to the first part. Example: first part 5/10,
                    ' next part 9.2/9.2: 5 < 9.2, 9.2 < 10 and 0 < 9.2, so it is drawn clipped; a
                    ' later part of 10/10 fails both tests and is skipped.
                    If minD < minD_after And maxD_after < maxD And drawnMaxD < maxD_after Then
                        Item.setDrawingListTop(drawManager.作図List, minD, maxD)
                    ElseIf drawnMaxD < maxD_after And maxD < maxD_after Then
                        Item.setDrawingListTop(drawManager.作図List, isOnly)
                    End If

                    ' Keeps the largest diameter seen so far, even for parts that were skipped.
                    If drawnMaxD < maxD_after Then
                        drawnMaxD = maxD_after
                    End If

                End If
            Next
        End If

        firstItem.setDrawingListTop(drawManager.作図List, isOnly)

        'CAEマネージャーセット
        drawManager.set基準点上面(psx, psy, rad)
        'すべて描画
        drawManager.DrawForCAD(図面名, 図象名)

    End Sub

    ''' <summary>
    ''' Removes the last part; Enumerable.Last throws on an empty list. resetting runs only if parts
    ''' remain, because it reads screwList.First.
    ''' </summary>
    Public Sub delete()
        '最後要素削除
        screwList.Remove(screwList.Last)
        If 0 < screwList.Count Then
            resetting()
        End If
    End Sub

    ''' <summary>
    ''' Only the list is cleared; 基準要素, sizeList and the stored spans keep their old values.
    ''' </summary>
    Public Sub allDelete()
        '部品すべて削除
        screwList.Clear()
    End Sub

    ''' <summary>
    ''' Gives each part a running ofset, then finds the threaded span and the plate span. Example:
    ''' thicknesses 2, 5, 10 give ofsets 0, 2, 7 and totalThickness 17.
    ''' </summary>
    Public Sub setOfset()
        Dim ofset As Double = 0

        nejiStartThickness = nejiThicknessNon
        nejiEndThickness = nejiThicknessNon

        For Each item As Screw In screwList
            item.ofset = ofset
            ofset += item.getThickness
        Next

        '総板厚
        totalThickness = ofset

        'ねじ部分始まり
        For Each item As Screw In screwList
            ' The first Neji part sets the start and a provisional end; the reverse loop below
            ' replaces the end. Example: Neji parts at ofset 2 (thickness 5) and ofset 7
            ' (thickness 10) give start 2 and end 17.
            If item.screwFeature = ScrewFeature.Neji Then
                nejiStartThickness = item.ofset
                nejiEndThickness = item.ofset + item.getThickness
                Exit For
            End If
        Next

        'ねじ部分終り
        Dim sc As Screw
        For i As Integer = (screwList.Count - 1) To 0 Step -1
            sc = screwList.Item(i)
            If sc.screwFeature = ScrewFeature.Neji Then
                nejiEndThickness = sc.ofset + sc.getThickness
                Exit For
            End If
        Next

        '板の情報を探す
        setPlatePostion()

    End Sub

    ''' <summary>
    ''' Only the first Plate counts, but every InternalThread overwrites 要素終了点, so the last one
    ''' wins.
    ''' </summary>
    Public Sub setPlatePostion()
        プレート開始点 = 0
        プレート終了点 = 0
        要素終了点 = 0

        For Each Item As Screw In screwList
            If TypeOf Item Is Plate Then
                プレート開始点 = Item.ofset
                プレート終了点 = Item.ofset + Item.getThickness
                Exit For
            End If
        Next
        For Each Item As Screw In screwList
            If TypeOf Item Is InternalThread Then
                要素終了点 = Item.ofset + Item.getThickness
            End If
        Next

        ' With no Plate, the plate span collapses onto 要素終了点. A Plate at ofset 0 with zero
        ' thickness is treated the same way.
        If プレート開始点 = 0 And プレート終了点 = 0 Then
            プレート開始点 = 要素終了点
            プレート終了点 = 要素終了点
        End If
    End Sub

    ''' <summary>
    ''' Sets the first MaleThread's thread split points. When the first part is not a MaleThread,
    ''' TryCast yields Nothing and neither branch runs. Example: plate 10..20 with 要素終了点 25 splits
    ''' at 10, 20, 25; a plate end of 25 gives no split, nejiPy1 25 and nejiPy2 0.
    ''' </summary>
    Public Sub setNeji()
        Dim firstItem As MaleThread = TryCast(screwList.First, MaleThread)

        'できればやりたくない
        If TypeOf firstItem Is DishSmallScrew Then
            Dim inp As DishSmallScrew = TryCast(firstItem, DishSmallScrew)

            If 0 < プレート終了点 And プレート終了点 < 要素終了点 Then
                firstItem.nejiBunkatu = True

                firstItem.nejiPy1 = inp.getAtamaTakasa
                firstItem.nejiPy2 = プレート終了点
                firstItem.nejiPy3 = 要素終了点
                ' When the plate ends above the head height, the split is dropped and the thread
                ' runs to 要素終了点.
                If firstItem.nejiPy2 < firstItem.nejiPy1 Then
                    firstItem.nejiBunkatu = False
                    firstItem.nejiPy1 = 要素終了点
                End If
            Else
                firstItem.nejiBunkatu = False
                firstItem.nejiPy1 = inp.getAtamaTakasa
            End If

        ElseIf TypeOf firstItem Is MaleThread Then

            If 0 < プレート終了点 And プレート終了点 < 要素終了点 Then
                firstItem.nejiBunkatu = True
                firstItem.nejiPy1 = プレート開始点
                firstItem.nejiPy2 = プレート終了点
                firstItem.nejiPy3 = 要素終了点
            Else
                firstItem.nejiBunkatu = False
                firstItem.nejiPy1 = 要素終了点
                firstItem.nejiPy2 = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Refreshes positions, then lets the fastener set its own length from totalThickness and
    ''' nejiStartThickness: short when the last part is a Plate with anaTomari, longish in every
    ''' other case.
    ''' </summary>
    Private Sub resetting()
        '位置を再設定
        setOfset()
        Dim firstItem As MaleThread = TryCast(screwList.First, MaleThread)
        Dim plateItem As Plate = TryCast(screwList.Last, Plate)
        If plateItem Is Nothing = False And TypeOf plateItem Is Plate Then
        Else
            plateItem = Nothing
        End If

        If TypeOf firstItem Is MaleThread Then
            If plateItem IsNot Nothing Then
                If plateItem.anaTomari Then
                    firstItem.setLengthShort(totalThickness, nejiStartThickness)
                Else
                    'アナあきならMin値加算しない
                    firstItem.setLengthLongish(totalThickness, nejiStartThickness)
                End If
            Else
                firstItem.setLengthLongish(totalThickness, nejiStartThickness)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Size name of the first part; throws on an empty list.
    ''' </summary>
    Public Function getSize() As String
        Dim firstItem As Screw = screwList.First
        Return firstItem.sizeName
    End Function

    Public Function getPitch() As String
        Dim firstItem As MaleThread = TryCast(screwList.First, MaleThread)
        Dim rtStr As String
        If TypeOf firstItem Is MaleThread Then
            rtStr = firstItem.pich.ToString
        Else
            rtStr = 未定義
        End If
        Return rtStr
    End Function

    ''' <summary>
    ''' Builds the thread report. 板 takes the last matching hole type, because the loop does not
    ''' exit. Example: nejiNagasa 20, nejibuNagasa 12, start 5, end 15 give 頭側余裕シロ 5 - 8 = -3 and
    ''' 先側余裕シロ 5.
    ''' </summary>
    Public Function getNejiInfo() As NejInformation
        Dim rtData As NejInformation
        Dim firstItem As MaleThread = TryCast(screwList.First, MaleThread)


        For Each Item As Screw In screwList
            If TypeOf Item Is HoleThrough Then
                rtData.板 = PlateType.キリ穴
            ElseIf TypeOf Item Is BoltTapThrough Then
                rtData.板 = PlateType.タップ穴
            ElseIf TypeOf Item Is BoltTapBlind Then
                rtData.板 = PlateType.タップ穴止まり
            End If
        Next

        If TypeOf firstItem Is MaleThread Then
            rtData.size = firstItem.size
            rtData.pich = firstItem.pich
            rtData.zenNeji = firstItem.zenNeji
            rtData.nejibuNagasa = firstItem.nejibuNagasa
            rtData.nejiNagasa = firstItem.nejiNagasa

            ' With a full thread the unthreaded shank is zero, so 頭側余裕シロ becomes
            ' nejiStartThickness.
            If rtData.zenNeji Then
                rtData.nejibuNagasa = rtData.nejiNagasa
            End If

            If nejiStartThickness >= 0 Then
                rtData.頭側余裕シロ = nejiStartThickness - (rtData.nejiNagasa - rtData.nejibuNagasa)
            Else
                rtData.頭側余裕シロ = nejiStartThickness
            End If

            If nejiEndThickness >= 0 Then
                rtData.先側余裕シロ = rtData.nejiNagasa - nejiEndThickness
            Else
                rtData.先側余裕シロ = nejiEndThickness
            End If

            '▲----------追加------------------
            If rtData.板 = PlateType.タップ穴 Then

                If プレート終了点 <= rtData.nejiNagasa And nejiEndThickness <= プレート終了点 Then
                    rtData.tap状態 = True
                    rtData.先側余裕シロ = rtData.nejiNagasa - プレート終了点

                ElseIf プレート終了点 < nejiEndThickness Then
                    rtData.tap状態 = True
                    rtData.先側余裕シロ = rtData.nejiNagasa - nejiEndThickness
                Else
                    rtData.tap状態 = False
                    rtData.ネジ込み量 = rtData.nejiNagasa - プレート開始点
                    rtData.タップ余裕シロ = プレート終了点 - rtData.nejiNagasa
                End If

            End If

            If rtData.板 = PlateType.タップ穴止まり Then
                rtData.ネジ込み量 = rtData.nejiNagasa - プレート開始点
                rtData.タップ余裕シロ = プレート終了点 - rtData.nejiNagasa
            End If

            '▲----------追加------------------

        Else
            rtData.size = 0
            rtData.pich = 0
            rtData.nejibuNagasa = 0
            rtData.nejiNagasa = 0
            rtData.zenNeji = False
            rtData.頭側余裕シロ = 0
            rtData.先側余裕シロ = 0
            rtData.ネジ込み量 = 0
        End If

        Return rtData
    End Function

    ''' <summary>
    ''' Checks every part before changing any, so a rejected size leaves all parts unchanged; the
    ''' name of each failing part is appended to msg.
    ''' </summary>
    Public Function changeSize(ByVal tempSize As String, ByRef msg As String) As Boolean
        Dim rtVal As Boolean = True
        'まず指定された寸法に変更できるか調べる
        For Each item As Screw In screwList
            If item.checkSize(tempSize) = False Then
                msg &= item.getScrewName
                rtVal = False
            End If
        Next

        If rtVal Then
            For Each item As Screw In screwList
                item.setSize(tempSize)
            Next

            resetting()

        End If
        Return rtVal
    End Function

    ''' <summary>
    ''' Returns False on an empty list; otherwise copies the first part's size list.
    ''' </summary>
    Public Function setupSizelist() As Boolean
        Dim rtVal As Boolean = True
        Dim item As Screw
        If screwList.Count <= 0 Then Return False
        item = screwList.First
        sizeList = item.sizeList
        Return rtVal
    End Function

    ''' <summary>
    ''' Returns True without change when the first part is not a MaleThread.
    ''' </summary>
    Public Function nejiChangeShort() As Boolean
        Dim firstItem As MaleThread
        Dim rtVal As Boolean = True

        If screwList.Count <= 0 Then Return False

        firstItem = TryCast(screwList.First, MaleThread)


        If firstItem IsNot Nothing Then
            rtVal = firstItem.changeShort(totalThickness, nejiStartThickness)
        End If

        Return rtVal
    End Function

    ''' <summary>
    ''' The end point defaults to 要素終了点; when the last part is a BoltTapThrough, プレート開始点 is used
    ''' instead.
    ''' </summary>
    Public Function nejiChangeShort2() As Boolean
        Dim firstItem As MaleThread
        Dim plateItem As Plate

        Dim rtVal As Boolean = True
        Dim 終了点 As Double

        If screwList.Count <= 0 Then Return False

        firstItem = TryCast(screwList.First, MaleThread)
        plateItem = TryCast(screwList.Last, Plate)
        終了点 = 要素終了点
        If plateItem Is Nothing = False And TypeOf plateItem Is Plate Then
            If TypeOf plateItem Is BoltTapThrough Then
                終了点 = プレート開始点
            End If
        End If

        If firstItem IsNot Nothing Then
            rtVal = firstItem.changeShort2(totalThickness, nejiStartThickness, 終了点)
        End If
        Return rtVal
    End Function

    Public Function nejiChangeLong() As Boolean
        Dim firstItem As MaleThread
        Dim rtVal As Boolean = True

        If screwList.Count <= 0 Then Return False

        firstItem = TryCast(screwList.First, MaleThread)

        If firstItem IsNot Nothing Then
            ' getBlindMaxLength is passed as the extra allowance: the blind tap depth, or 0.
            rtVal = firstItem.changeLong(totalThickness, nejiStartThickness, getBlindMaxLength)
        End If

        Return rtVal
    End Function

    ''' <summary>
    ''' Returns 0 when the first part is not a MaleThread; getNejiMaxLength follows the same rule.
    ''' </summary>
    Public Function getNejiMinLength() As Double
        Dim firstItem As MaleThread
        Dim rtVal As Double = 0

        firstItem = TryCast(screwList.First, MaleThread)

        If firstItem IsNot Nothing Then
            rtVal = firstItem.getMinLength
        End If

        Return rtVal
    End Function

    Public Function getNejiMaxLength() As Double
        Dim firstItem As MaleThread
        Dim rtVal As Double = 0

        firstItem = TryCast(screwList.First, MaleThread)

        If firstItem IsNot Nothing Then
            rtVal = firstItem.getMaxLength
        End If

        Return rtVal
    End Function

    ''' <summary>
    ''' Takes the fastener minimum minus all blind tap depth and clamps it at 0. Example: min 12
    ''' with blind depths 8 and 6 gives -2, then 0.
    ''' </summary>
    Public Function getMinLength() As Double
        Dim rtVal As Double = 0
        Dim blindAtusa As Double = 0

        Dim min As Double = 0

        min = getNejiMinLength()

        For Each Item As Screw In screwList
            If TypeOf Item Is BoltTapBlind Then
                blindAtusa += Item.getThickness
            End If
        Next

        rtVal = min - blindAtusa

        If rtVal < 0 Then
            rtVal = 0
        End If

        Return rtVal
    End Function

    ''' <summary>
    ''' Sums the blind tap depths, but returns them only when the last part is a BoltTapBlind;
    ''' otherwise it returns 0.
    ''' </summary>
    Public Function getBlindMaxLength() As Double
        Dim rtVal As Double = 0
        Dim lastItem As Screw
        Dim blindAtusa As Double = 0

        For Each Item As Screw In screwList
            If TypeOf Item Is BoltTapBlind Then
                blindAtusa += Item.getThickness
            End If
        Next

        lastItem = screwList.Last
        If lastItem IsNot Nothing Then
            If TypeOf lastItem Is BoltTapBlind Then
                rtVal = blindAtusa
            End If
        End If

        Return rtVal
    End Function

    ''' <summary>
    ''' A temporary CounterBore of the given type, never added to the list, gives the minimum depth
    ''' for the current size.
    ''' </summary>
    Public Function getMinLengthZaguri(ByVal [type] As TypesCounterBore) As Double
        Dim otherItem As CounterBore
        Dim rtVal As Double = 0

        otherItem = New CounterBore([type])
        rtVal = otherItem.getMinDepth(getSize)

        Return rtVal
    End Function

    ''' <summary>
    ''' Fastener add methods set the initial length, then the size, and always become 基準要素; they do
    ''' not call resetting.
    ''' </summary>
    Public Function addBoltJA(ByVal screwSize As String) As Screw
        Dim otherItem As BoltJA = New BoltJA()
        otherItem.setInitializeLength()
        otherItem.setSize(screwSize)

        screwList.Add(otherItem)
        基準要素 = otherItem
        Return otherItem
    End Function

    ''' <summary>
    ''' A temporary instance only supplies its size list.
    ''' </summary>
    Public Sub setupSizelistBoltJA()
        Dim otherItem As BoltJA = New BoltJA()
        sizeList = otherItem.sizeList
    End Sub

    Public Function addBoltSocket(ByVal screwSize As String) As Screw
        Dim otherItem As BoltSocket = New BoltSocket()
        otherItem.setInitializeLength()
        otherItem.setSize(screwSize)

        screwList.Add(otherItem)
        基準要素 = otherItem
        Return otherItem
    End Function

    Public Sub setupSizelistBoltSocket()
        Dim otherItem As BoltSocket = New BoltSocket()
        sizeList = otherItem.sizeList
    End Sub

    Public Function addPotSmallScrew(ByVal screwSize As String) As Screw
        Dim otherItem As PotSmallScrew = New PotSmallScrew()
        otherItem.setInitializeLength()
        otherItem.setSize(screwSize)

        screwList.Add(otherItem)
        基準要素 = otherItem
        Return otherItem
    End Function

    Public Sub setupSizelistPotSmallScrew()
        Dim otherItem As New PotSmallScrew
        sizeList = otherItem.sizeList
    End Sub

    Public Function addDishSmallScrew(ByVal screwSize As String) As Screw
        Dim otherItem As DishSmallScrew

        otherItem = New DishSmallScrew()
        otherItem.setInitializeLength()
        otherItem.setSize(screwSize)

        screwList.Add(otherItem)
        基準要素 = otherItem
        Return otherItem
    End Function

    Public Sub setupSizelistDishSmallScrew()
        Dim otherItem As New DishSmallScrew
        sizeList = otherItem.sizeList
    End Sub

    ''' <summary>
    ''' Washer, nut and hole add methods copy the size from the given part when one is given, then
    ''' append it and call resetting.
    ''' </summary>
    Public Function addSpringWasher2(ByVal screw As Screw) As Screw
        Dim otherItem As SpringWasher2

        otherItem = New SpringWasher2

        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If

        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If
        Return otherItem
    End Function

    Public Function addPlainWasherSmallA(ByVal screw As Screw) As Screw
        Dim otherItem As PlainWasherSmallA

        otherItem = New PlainWasherSmallA

        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If
        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If
        Return otherItem

    End Function

    Public Function addPlainWasherNormalA(ByVal screw As Screw) As Screw
        Dim otherItem As PlainWasherNormalA

        otherItem = New PlainWasherNormalA

        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If
        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If

        Return otherItem
    End Function

    ''' <summary>
    ''' Always returns False and adds nothing; addNutISStyle2 and addNutISThin do the same.
    ''' </summary>
    Public Function addNutISStyle1(ByVal screwSize As String) As Boolean
        Dim rtFlg As Boolean = False
        Return rtFlg
    End Function

    Public Function addNutISStyle2(ByVal screwSize As String) As Boolean
        Dim rtFlg As Boolean = False
        Return rtFlg
    End Function

    Public Function addNutISThin(ByVal screwSize As String) As Boolean
        Dim rtFlg As Boolean = False
        Return rtFlg
    End Function

    Public Function addNutJA1(ByVal screw As Screw) As Screw
        Dim otherItem As NutJA1

        otherItem = New NutJA1()

        ' Starts High and switches to Low as soon as any part has screwType Plate.
        otherItem.setPosition(TypesNutPosition.High)

        For Each Item As Screw In screwList
            If Item.screwType = ScrewType.Plate Then
                '下に挟む
                otherItem.setPosition(TypesNutPosition.Low)
                Exit For
            End If
        Next


        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If
        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If

        Return otherItem
    End Function

    Public Function addNutJA3(ByVal screw As Screw) As Screw
        Dim otherItem As NutJA3
        otherItem = New NutJA3()
        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If
        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If
        Return otherItem
    End Function

    Public Function addHoleThrough(ByVal screw As Screw, ByVal thickness As Double) As Screw
        Dim otherItem As HoleThrough = New HoleThrough()
        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If
        otherItem.setAtusa(thickness)
        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If
        Return otherItem
    End Function

    Public Function addBoltTap(ByVal screw As Screw, ByVal depth As Double) As Screw
        Dim otherItem As BoltTapThrough = New BoltTapThrough()
        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If
        otherItem.setAtusa(depth)
        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If
        Return otherItem
    End Function

    Public Function addBoltTapBlind(ByVal screw As Screw, ByVal depth As Double) As Screw
        Dim otherItem As BoltTapBlind = New BoltTapBlind()
        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If
        otherItem.setAtusa(depth)
        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If

        Return otherItem
    End Function

    Public Function addCounterBore(ByVal screw As Screw, ByVal depth As Double) As Screw
        Dim otherItem As CounterBore = New CounterBore()
        If screw IsNot Nothing Then
            otherItem.setSize(screw.sizeName)
        End If
        otherItem.setAtusa(depth)
        screwList.Add(otherItem)
        resetting()

        If 基準要素 Is Nothing Then
            基準要素 = otherItem
        End If
        Return otherItem

    End Function

    ''' <summary>
    ''' Type 0 here and type 1 in addCounterBoreB; the size comes from getSize, so a part must
    ''' already exist. Always returns True and leaves 基準要素 unchanged.
    ''' </summary>
    Public Function addCounterBoreA(ByVal depth As Double) As Boolean
        Dim rtFlg As Boolean = False
        Dim otherItem As CounterBore
        otherItem = New CounterBore(0)
        otherItem.setSize(getSize)
        otherItem.setAtusa(depth)
        screwList.Add(otherItem)
        resetting()
        rtFlg = True
        Return rtFlg
    End Function

    Public Function addCounterBoreB(ByVal depth As Double) As Boolean
        Dim rtFlg As Boolean = False
        Dim otherItem As CounterBore
        otherItem = New CounterBore(1)
        otherItem.setSize(getSize)
        otherItem.setAtusa(depth)
        screwList.Add(otherItem)
        resetting()
        rtFlg = True
        Return rtFlg
    End Function

    ''' <summary>
    ''' Changes the thickness only for the four hole or tap types; any other part is left as it is,
    ''' but resetting still runs.
    ''' </summary>
    Public Sub changeAtusa(ByVal changeScrewData As Screw, ByVal inputValue As Double)
        If changeScrewData IsNot Nothing Then
            If TypeOf changeScrewData Is HoleThrough Then
                Dim temp As HoleThrough = TryCast(changeScrewData, HoleThrough)
                temp.setAtusa(inputValue)
            ElseIf TypeOf changeScrewData Is BoltTapThrough Then
                Dim temp As BoltTapThrough = TryCast(changeScrewData, BoltTapThrough)
                temp.setAtusa(inputValue)
            ElseIf TypeOf changeScrewData Is BoltTapBlind Then
                Dim temp As BoltTapBlind = TryCast(changeScrewData, BoltTapBlind)
                temp.setAtusa(inputValue)
            ElseIf TypeOf changeScrewData Is CounterBore Then
                Dim temp As CounterBore = TryCast(changeScrewData, CounterBore)
                temp.setAtusa(inputValue)
            End If
            '位置を再設定
            resetting()
        End If

    End Sub
End Class
