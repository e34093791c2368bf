''' <summary>
''' Chooses a length for an externally threaded part and draws its side view. For each size name,
''' nominalDiameter and fullThread give a {min, max} range; the candidate lengths for the two tables
''' come from nominalDiameterlengthList and fulllengthList. The set and change methods search both
''' tables around a reference length and let a selectNejiType function pick one result. They then
''' store nejiNagasa and zenNeji, and pass the length to settingNejibuNagasa. setDrawingList reads
''' that stored state with the nejiPy positions, so it shows whichever selection ran last.
''' </summary>
Public Class MaleThread
    Inherits Screw

    '別に追加するもの
    'ボルトの穴加工用据え付け長さ
    Public nominalDiameterlengthList As ArrayList
    ''' <summary>
    ''' Size name to a two-element {min, max} range; only entries of nominalDiameterlengthList
    ''' inside it are candidates. The searches treat index order as length order: upward scans stop
    ''' at the first entry above a limit, and downward scans stop at the first entry below it. The
    ''' list must therefore be ascending.
    ''' </summary>
    Public nominalDiameter As New Dictionary(Of String, Double())
    'おねじの全ねじ部分呼び径
    Public fulllengthList As ArrayList
    ''' <summary>
    ''' Same {min, max} layout as nominalDiameter, applied to fulllengthList, which must also be
    ''' ascending.
    ''' </summary>
    Public fullThread As New Dictionary(Of String, Double())
    'パラメータ
    Public parameter As New Dictionary(Of String, Double())
    'ねじピッチ
    Public pich As Double = 0.0
    'ねじ長さ設定位置
    Public nejiNagasaIndex As Integer
    ''' <summary>
    ''' True when the stored length came from fullThread. setDrawingList then starts the thread at
    ''' nejiPy1, or at 0, rather than at nejiNagasa - nejibuNagasa, and draws no thread-end line.
    ''' </summary>
    Public zenNeji As Boolean = False
    '座面が含まれるときの長さ
    Public nejibuNagasa As Double = 0.0
    '座面が含まれない時の長さ
    Public nejiNagasa As Double = 0.0
    '面取りあり
    Public mentori As Double
    '座面と円筒部がつながっている
    Public nejiBunkatu As Boolean
    '座面幅(単位:円筒部径)
    Public nejiPy1 As Double
    ''' <summary>
    ''' With nejiBunkatu set, the first outer span runs from nejiPy1 to nejiPy2 and the second from
    ''' nejiPy3 to the tip. Values of 0 or less change which thread-end style is used.
    ''' </summary>
    Public nejiPy2 As Double
    Public nejiPy3 As Double

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal size As Double)
        MyBase.New(size)
    End Sub

    ''' <summary>
    ''' Subclass hook, called with each length that becomes the stored one; this base version leaves
    ''' nejibuNagasa unchanged.
    ''' </summary>
    Public Overridable Sub settingNejibuNagasa(ByVal length As Double)
    End Sub
    ''' <summary>
    ''' Subclass hook giving the thread part of a candidate length. The nominal searches accept a
    ''' length only when the length minus this value is at most startPoint. With this base version's
    ''' 0, a non-negative startPoint therefore admits only lengths up to startPoint.
    ''' </summary>
    Public Overridable Function getNejibuNagasa(ByVal length As Double) As Double
        Return 0
    End Function

    Public Overrides Function checkSize(ByVal strSize As String) As Boolean
        Dim value() As Double
        Try
            ' Dictionary.Item throws on a missing key; catching it makes a missing size read as
            ' False, the same as a stored Nothing.
            value = parameter.Item(strSize)
        Catch ex As Exception
            value = Nothing
        End Try
        If value Is Nothing Then
            Return False
        End If
        Return True

    End Function


    '長ナベ
    Public Function setInitializeLength() As Double

        ' Returns the first in-range entry of fulllengthList, which is the shortest on an
        ' ascending list, and marks the part full-thread without assigning nejiNagasa. If no entry
        ' is in range, the loop ends holding the last list entry, which is returned without
        ' settingNejibuNagasa. An empty list returns 0.
        Dim index As Integer
        Dim length As Double = 0.0
        Dim lengthRange() As Double
        zenNeji = True
        lengthRange = fullThread.Item(sizeStr)
        If lengthRange IsNot Nothing Then
            Dim lengthCount As Integer = fulllengthList.Count
            Dim rangeMin As Double = lengthRange(0)
            Dim rangeMax As Double = lengthRange(1)
            For index = 0 To lengthCount - 1
                length = CDbl(fulllengthList.Item(index))
                If rangeMin <= length And length <= rangeMax Then
                    settingNejibuNagasa(length)
                    Exit For
                End If
            Next
        End If
        Return length
    End Function

    '短ナベ
    Public Overridable Function setLengthShort(ByVal thickness As Double, ByVal startPoint As Double) As Boolean
        ' Looks for the longest nominal or full-thread length that still fits within thickness,
        ' using inclusive limits in both searches. State changes only when the pick is positive
        ' and at most thickness; on False, nejiNagasa and zenNeji stay as they were. E.g.
        ' thickness 15 with candidates 12 and 14 stores 14 as full thread.
        Dim length As Double = 0.0
        Dim nejiLHyoujyu As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim bRet As Boolean = False
        length = 0.0

        nejiLHyoujyu = getShortLengthNominal(thickness, startPoint, True)
        nejiLZenneji = getShortLengthFull(thickness, True)
        bRet = selectNejiTypeTapBlind(thickness, nejiLHyoujyu, nejiLZenneji)
        If bRet Then
            length = nejiLZenneji
        Else
            length = nejiLHyoujyu
        End If
        If 0 < length And length <= thickness Then
            nejiNagasa = length
            settingNejibuNagasa(nejiNagasa)
            zenNeji = bRet
            Return True
        End If

        Return False
    End Function

    Public Overridable Function getShortLengthNominal(ByVal kijyun As Double, ByVal nejiStartPoint As Double, ByVal kijyunInclude As Boolean) As Double
        Dim length As Double = 0.0
        Dim nejibuNagasa As Double = 0.0
        Dim resultLength As Double = 0
        Dim lengthRange() As Double
        lengthRange = Me.nominalDiameter.Item(sizeStr)

        If lengthRange IsNot Nothing Then
            Dim lengthCount As Integer = Me.nominalDiameterlengthList.Count
            Dim rangeMin As Double = lengthRange(0)
            Dim rangeMax As Double = lengthRange(1)
            ' Walks from the longest entry down. A length qualifies when startPoint is negative,
            ' or when the length minus its thread part is at most startPoint; And binds tighter
            ' than Or here. The first qualifier at or below kijyun (strictly below when
            ' kijyunInclude is False) is returned. If none is low enough, the last qualifier seen,
            ' the shortest, comes back above kijyun. A result of 0 means nothing qualified. E.g.
            ' lengths 10, 12, 16, 20, range 10–20, kijyun 15, startPoint -1: the search skips 20
            ' and 16 and returns 12.
            For index = lengthCount - 1 To 0 Step -1
                length = CDbl(Me.nominalDiameterlengthList.Item(index))

                If rangeMin <= length And length <= rangeMax Then

                    nejibuNagasa = getNejibuNagasa(length)

                    If nejiStartPoint < 0 Or 0 <= nejiStartPoint And length - nejibuNagasa <= nejiStartPoint Then
                        resultLength = length
                    End If

                    If 0 < resultLength Then
                        If kijyunInclude = False And resultLength < kijyun Then
                            Exit For
                        End If

                        If kijyunInclude = True And resultLength <= kijyun Then
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        Return resultLength
    End Function

    Public Overridable Function getShortLengthFull(ByVal kijyun As Double, ByVal kijyunInclude As Boolean) As Double
        Dim length As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim lengthRange() As Double
        lengthRange = Me.fullThread.Item(sizeStr)

        If lengthRange IsNot Nothing Then
            Dim lengthCount As Integer = Me.fulllengthList.Count
            Dim rangeMin As Double = lengthRange(0)
            Dim rangeMax As Double = lengthRange(1)
            ' Returns the longest in-range entry at or below kijyun, or strictly below it when
            ' kijyunInclude is False. An entry equal to rangeMin is returned even when it is above
            ' kijyun; e.g. range 20–40 with kijyun 15 gives 20. A result of 0 means no entry was
            ' taken.
            For index As Integer = lengthCount - 1 To 0 Step -1
                length = CDbl(fulllengthList.Item(index))

                If rangeMin <= length And length <= rangeMax Then
                    If kijyunInclude = False And length < kijyun Then
                        nejiLZenneji = length
                        Exit For
                    End If

                    If kijyunInclude = True And length <= kijyun Then
                        nejiLZenneji = length
                        Exit For
                    End If

                    If length = rangeMin Then
                        nejiLZenneji = length
                        Exit For
                    End If
                End If
            Next
        End If
        Return nejiLZenneji
    End Function

    '長ナベ以外
    Public Overridable Sub setLengthLongish(ByVal thickness As Double, ByVal startPoint As Double)
        Dim ナベ体厚 As Double = 0.0
        Dim length As Double = 0.0
        Dim nejiLHyoujyu As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim bRet As Boolean = False
        Dim pichNumber As Double

        ' When Common.parameter.不完全ネジ部考慮 is set and thickness is positive, the target grows by
        ' pich times 不完全ネジ部ピッチ数. E.g. thickness 20, pich 1.5 and a count of 2 give 23; otherwise
        ' the target is thickness itself.
        If Common.parameter.不完全ネジ部考慮 And 0 < thickness Then
            pichNumber = Common.parameter.不完全ネジ部ピッチ数
        Else
            pichNumber = 0
        End If

        length = 0.0

        ナベ体厚 = thickness + pich * pichNumber

        'ナベ体長さより大きい
        nejiLHyoujyu = getLongLengthNominal(ナベ体厚, startPoint)
        nejiLZenneji = getLongLengthFull(ナベ体厚)
        ' selectNejiTypeUp prefers a candidate above the target. Unlike the short and change
        ' methods, the pick is stored without a range check, so 0 is stored when neither search
        ' found a length.
        bRet = selectNejiTypeUp(ナベ体厚, nejiLHyoujyu, nejiLZenneji)
        If bRet Then
            length = nejiLZenneji
        Else
            length = nejiLHyoujyu
        End If
        settingNejibuNagasa(length)
        nejiNagasa = length
        zenNeji = bRet
    End Sub

    Public Overridable Function getLongLengthNominal(ByVal kijyun As Double, ByVal nejiStartPoint As Double) As Double
        Dim length As Double = 0.0
        Dim nejibuNagasa As Double = 0.0
        Dim resultLength As Double = 0
        Dim lengthRange() As Double
        lengthRange = Me.nominalDiameter.Item(sizeStr)

        If lengthRange IsNot Nothing Then
            Dim lengthCount As Integer = Me.nominalDiameterlengthList.Count
            Dim rangeMin As Double = lengthRange(0)
            Dim rangeMax As Double = lengthRange(1)
            ' Walks upward and stops at the first qualifying length above kijyun, using the same
            ' start-point test as getShortLengthNominal. With none above, the longest qualifier is
            ' returned; with no qualifier at all, 0.
            For index = 0 To lengthCount - 1
                length = CDbl(nominalDiameterlengthList.Item(index))
                If rangeMin <= length And length <= rangeMax Then
                    'ねじの呼び径の長さ
                    nejibuNagasa = getNejibuNagasa(length)
                    If nejiStartPoint < 0 Or 0 <= nejiStartPoint And length - nejibuNagasa <= nejiStartPoint Then
                        resultLength = length
                    End If
                    ' resultLength keeps earlier qualifiers, so this test also runs for lengths
                    ' that did not qualify. Those earlier values are never above kijyun, so they
                    ' cause no early exit.
                    If kijyun < resultLength Then
                        Exit For
                    End If
                End If
            Next
        End If
        Return resultLength
    End Function
    Public Overridable Function getMinLength() As Double
        Dim length As Double = 0.0
        Dim nejiLHyoujyu As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim lengthRange() As Double
        'ねじの呼び径
        lengthRange = Me.nominalDiameter.Item(sizeStr)

        If lengthRange IsNot Nothing Then

            nejiLHyoujyu = lengthRange(0)
        End If
        'おねじの全ねじ部分呼び径
        lengthRange = Me.fullThread.Item(sizeStr)

        If lengthRange IsNot Nothing Then

            nejiLZenneji = lengthRange(0)
        End If

        ' Smaller of the two range minima; a Nothing range leaves 0 for that table, and 0 then
        ' wins the comparison.
        If nejiLZenneji < nejiLHyoujyu Then
            length = nejiLZenneji
        Else
            length = nejiLHyoujyu
        End If
        Return length
    End Function
    Public Overridable Function getMaxLength() As Double
        Dim length As Double = 0.0
        Dim nejiLHyoujyu As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim lengthRange() As Double
        'ねじの呼び径
        lengthRange = Me.nominalDiameter.Item(sizeStr)

        If lengthRange IsNot Nothing Then

            nejiLHyoujyu = lengthRange(0)
        End If
        'おねじの全ねじ部分呼び径
        lengthRange = Me.fullThread.Item(sizeStr)

        If lengthRange IsNot Nothing Then

            nejiLZenneji = lengthRange(0)
        End If

        If nejiLHyoujyu < nejiLZenneji Then
            length = nejiLZenneji
        Else
            length = nejiLHyoujyu
        End If
        Return length
    End Function
    Public Overridable Function getLongLengthFull(ByVal kijyun As Double) As Double
        Dim length As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim lengthRange() As Double
        lengthRange = Me.fullThread.Item(sizeStr)

        If lengthRange IsNot Nothing Then
            Dim lengthCount As Integer = Me.fulllengthList.Count
            Dim rangeMin As Double = lengthRange(0)
            Dim rangeMax As Double = lengthRange(1)
            ' Every in-range entry overwrites the result on the way up, so the result is the first
            ' entry above kijyun or else the longest in range. E.g. entries 10, 20, 30, 40 with
            ' range 10–40: kijyun 25 gives 30, and kijyun 50 gives 40.
            For index = 0 To lengthCount - 1
                length = CDbl(fulllengthList.Item(index))
                If rangeMin <= length And length <= rangeMax Then
                    nejiLZenneji = length
                    If kijyun < length Then
                        Exit For
                    End If
                End If
            Next
        End If
        Return nejiLZenneji
    End Function

    '全てのねじ
    '長い方
    Public Overridable Function changeLong(ByVal thickness As Double, ByVal startPoint As Double, ByVal maxLength As Double) As Boolean
        Dim length As Double = 0.0
        Dim nejiLHyoujyu As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim bRet As Boolean = False
        length = 0.0
        ' Steps one size up, using the current nejiNagasa as the reference for both searches. A
        ' maxLength of 0 means no cap. The pick is kept only when it is longer than the current
        ' length and within the cap. E.g. current length 16 with candidates 20 and 18 picks 18 as
        ' full thread; that pick is refused when maxLength is 17.
        nejiLHyoujyu = getLongLengthNominal(nejiNagasa, startPoint)
        nejiLZenneji = getLongLengthFull(nejiNagasa)
        bRet = selectNejiTypeUp(nejiNagasa, nejiLHyoujyu, nejiLZenneji)
        If bRet Then
            length = nejiLZenneji
        Else
            length = nejiLHyoujyu
        End If
        If nejiNagasa < length And maxLength = 0 Or nejiNagasa < length And length <= maxLength Then
            nejiNagasa = length
            settingNejibuNagasa(nejiNagasa)
            zenNeji = bRet
            Return True
        Else
            Return False
        End If

    End Function
    '短い方
    Public Overridable Function changeShort(ByVal thickness As Double, ByVal startPoint As Double) As Boolean
        Dim length As Double = 0.0
        Dim nejiLHyoujyu As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim bRet As Boolean = False
        length = 0.0
        ' Steps one size down using strict limits. The result must be positive and shorter than
        ' the current length, which also rejects a search fallback that lies above the limit. E.g.
        ' current length 20 with candidates 16 and 18 picks 18 as full thread.
        nejiLHyoujyu = getShortLengthNominal(nejiNagasa, startPoint, False)
        nejiLZenneji = getShortLengthFull(nejiNagasa, False)
        bRet = selectNejiTypeDown(nejiNagasa, nejiLHyoujyu, nejiLZenneji)
        If bRet Then
            length = nejiLZenneji
        Else
            length = nejiLHyoujyu
        End If
        If 0 < length And length < nejiNagasa Then
            nejiNagasa = length
            settingNejibuNagasa(nejiNagasa)
            zenNeji = bRet
            Return True
        Else
            Return False
        End If

    End Function
    Public Overridable Function changeShort2(ByVal thickness As Double, ByVal startPoint As Double, ByVal endPoint As Double) As Boolean
        Dim length As Double = 0.0
        Dim nejiLHyoujyu As Double = 0.0
        Dim nejiLZenneji As Double = 0.0
        Dim bRet As Boolean = False
        length = 0.0
        nejiLHyoujyu = getShortLengthNominal(nejiNagasa, startPoint, False)
        nejiLZenneji = getShortLengthFull(nejiNagasa, False)
        bRet = selectNejiTypeDown(nejiNagasa, nejiLHyoujyu, nejiLZenneji)
        If bRet Then
            length = nejiLZenneji
        Else
            length = nejiLHyoujyu
        End If
        ' Same step as changeShort, but endPoint replaces 0 as the lower bound; e.g. endPoint 17
        ' accepts 18 but refuses 16.
        If endPoint <= length And length < nejiNagasa Then
            nejiNagasa = length
            settingNejibuNagasa(nejiNagasa)
            zenNeji = bRet
            Return True
        Else
            Return False
        End If

    End Function
    Public Overridable Function selectNejiTypeUp(ByVal kijyun As Double, ByVal nejiLHyoujyu As Double, ByVal nejiLZenneji As Double) As Boolean
        ' True picks the full-thread length and False the nominal one. When both exceed kijyun the
        ' shorter wins, when only one exceeds it that one wins, and when neither does the longer
        ' wins. Ties go to the nominal length. E.g. kijyun 20 with nominal 25 and full 22 gives
        ' True.
        Dim bRet As Boolean = False
        'ナベ体長さより大きい

        If kijyun < nejiLHyoujyu And kijyun < nejiLZenneji Then
            If nejiLHyoujyu <= nejiLZenneji Then
                bRet = False
            Else
                bRet = True
            End If
            Return bRet
        End If
        If kijyun < nejiLZenneji Then
            bRet = True
            Return bRet
        End If
        If kijyun < nejiLHyoujyu Then
            bRet = False
            Return bRet
        End If
        If nejiLZenneji <= nejiLHyoujyu Then
            bRet = False
            Return bRet
        End If
        bRet = True
        Return bRet
    End Function

    Public Overridable Function selectNejiTypeDown(ByVal kijyun As Double, ByVal nejiLHyoujyu As Double, ByVal nejiLZenneji As Double) As Boolean
        ' When both are below kijyun the longer wins, and when only one positive value is below it
        ' that one wins. When neither is below, the shorter positive value wins, and a nominal 0
        ' hands the choice to full thread. Ties go to the nominal length, and a 0 counts as below
        ' kijyun in the first test, where it loses to any positive length.
        Dim bRet As Boolean = False
        'ナベ体長さ寄り小さい

        If nejiLHyoujyu < kijyun And nejiLZenneji < kijyun Then
            If nejiLZenneji <= nejiLHyoujyu Then
                bRet = False
            Else
                bRet = True
            End If
            Return bRet
        End If
        If nejiLZenneji < kijyun And 0 < nejiLZenneji Then
            bRet = True
            Return bRet
        End If
        If nejiLHyoujyu < kijyun And 0 < nejiLHyoujyu Then
            bRet = False
            Return bRet
        End If
        If nejiLHyoujyu <= nejiLZenneji And 0 < nejiLHyoujyu Then
            bRet = False
            Return bRet
        End If
        bRet = True
        Return bRet
    End Function
    Public Overridable Function selectNejiTypeTapBlind(ByVal kijyun As Double, ByVal nejiLHyoujyu As Double, ByVal nejiLZenneji As Double) As Boolean
        ' Inclusive of kijyun and with no positivity tests. When both fit the longer wins, when
        ' only one fits that one wins, and when neither fits the shorter wins. Ties go to the
        ' nominal length. A 0 from an empty search counts as fitting and loses to any positive
        ' fitting length.
        Dim bRet As Boolean = False
        'ナベ体長さ寄り小さい等しいも含む

        If nejiLHyoujyu <= kijyun And nejiLZenneji <= kijyun Then
            If nejiLZenneji <= nejiLHyoujyu Then
                bRet = False
            Else
                bRet = True
            End If
            Return bRet
        End If
        If nejiLZenneji <= kijyun Then
            bRet = True
            Return bRet
        End If
        If nejiLHyoujyu <= kijyun Then
            bRet = False
            Return bRet
        End If
        If nejiLHyoujyu <= nejiLZenneji Then
            bRet = False
            Return bRet
        End If
        bRet = True
        Return bRet
    End Function


    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))
        Dim nejibuV As Double
        Dim nejibuV2 As Double
        Dim tempSize() As Double
        Dim ue, hidari, yoko, tate As Double

        ' Common.SIZE supplies element 1 as the outer width and 2 as the inner width. Outer lines
        ' sit at ±hidari and inner lines at ±ue, e.g. widths 6 and 4.9 give ±3 and ±2.45.
        tempSize = Common.SIZE.Item(sizeStr)
        yoko = tempSize(1)
        tate = tempSize(2)
        hidari = yoko / 2
        ue = tate / 2
        ' nejibuV is the tip y and nejibuV2 the y where the thread begins. For a full-thread part
        ' that is the larger of 0 and nejiPy1; otherwise it is the tip minus the thread part, e.g.
        ' 30 - 18 = 12.
        nejibuV = nejiNagasa
        If zenNeji Then
            nejibuV2 = 0.0
            If nejibuV2 < nejiPy1 Then
                nejibuV2 = nejiPy1
            End If
        Else
            nejibuV2 = nejiNagasa - nejibuNagasa
        End If

        Dim lineType As CaeLineType
        Dim lineWidth, lineWidth2 As LineWidth
        ' The configured style applies only to the lines that take lineType; lineWidth2 is thin in
        ' both branches and is used for the inner thread lines.
        If Common.線種構成 = Enum線種構成.全て実線 Then
            lineType = CaeLineType.caeLineTypeContinuos
            lineWidth2 = LineWidth.Thin
            lineWidth = LineWidth.Solid
        Else
            lineType = CaeLineType.caeLineTypeDotted
            lineWidth2 = LineWidth.Thin
            lineWidth = LineWidth.Thin
        End If

        ' In the first span, inner lines appear only when the thread starts before nejiPy2, and
        ' they start no earlier than nejiPy1. The span from nejiPy3 to the tip is always
        ' continuous, solid outside and thin inside, and a solid line closes it across the tip.
        If nejiBunkatu Then
            list.Add(New Line(-hidari, nejiPy1, -hidari, nejiPy2, lineType, lineWidth))
            list.Add(New Line(hidari, nejiPy1, hidari, nejiPy2, lineType, lineWidth))
            If nejibuV2 < nejiPy2 Then
                If nejiPy1 < nejibuV2 Then
                    list.Add(New Line(-ue, nejibuV2, -ue, nejiPy2, lineType, lineWidth2))
                    list.Add(New Line(ue, nejibuV2, ue, nejiPy2, lineType, lineWidth2))
                Else
                    list.Add(New Line(-ue, nejiPy1, -ue, nejiPy2, lineType, lineWidth2))
                    list.Add(New Line(ue, nejiPy1, ue, nejiPy2, lineType, lineWidth2))
                End If
            End If
            list.Add(New Line(-hidari, nejiPy3, -hidari, nejibuV, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
            list.Add(New Line(hidari, nejiPy3, hidari, nejibuV, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))

            If nejiPy3 < nejibuV2 Then
                list.Add(New Line(-ue, nejibuV2, -ue, nejibuV, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
                list.Add(New Line(ue, nejibuV2, ue, nejibuV, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
            Else
                list.Add(New Line(-ue, nejiPy3, -ue, nejibuV, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
                list.Add(New Line(ue, nejiPy3, ue, nejibuV, CaeLineType.caeLineTypeContinuos, LineWidth.Thin))
            End If
            list.Add(New Line(-hidari, nejibuV, hidari, nejibuV, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        Else
            ' A single span from nejiPy1 to the tip in the configured style, with inner lines
            ' starting at the larger of nejiPy1 and the thread start.
            list.Add(New Line(-hidari, nejiPy1, -hidari, nejibuV, lineType, lineWidth))
            list.Add(New Line(hidari, nejiPy1, hidari, nejibuV, lineType, lineWidth))
            If nejiPy1 < nejibuV2 Then
                list.Add(New Line(-ue, nejibuV2, -ue, nejibuV, lineType, lineWidth2))
                list.Add(New Line(ue, nejibuV2, ue, nejibuV, lineType, lineWidth2))
            Else
                list.Add(New Line(-ue, nejiPy1, -ue, nejibuV, lineType, lineWidth2))
                list.Add(New Line(ue, nejiPy1, ue, nejibuV, lineType, lineWidth2))
            End If
            list.Add(New Line(-hidari, nejibuV, hidari, nejibuV, lineType, lineWidth))

        End If
        ' The thread-end line is drawn only for a nominal-table part with a positive start. It
        ' uses the configured style when the start lies inside the first span, lies past nejiPy1
        ' with nejiPy2 at 0 or less, lies past a positive nejiPy3, or when nejiPy1 and nejiPy2 are
        ' both 0 or less. Otherwise it is dotted and thin.
        If 0 < nejibuV2 And Not zenNeji Then
            If nejiPy1 < nejibuV2 And nejibuV2 < nejiPy2 Or nejiPy1 < nejibuV2 And nejiPy2 <= 0 Or nejiPy3 < nejibuV2 And 0 < nejiPy3 _
                Or nejiPy1 <= 0 And nejiPy2 <= 0 Then
                list.Add(New Line(-hidari, nejibuV2, hidari, nejibuV2, lineType, lineWidth))
            Else
                list.Add(New Line(-hidari, nejibuV2, hidari, nejibuV2, CaeLineType.caeLineTypeDotted, LineWidth.Thin))
            End If
        End If

    End Sub


End Class
