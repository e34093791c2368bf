' Models a counterbored hole through a plate: a per-size table of bore diameter and two depths,
' plus the drawing of its side and top views. The constructors fill the size list and table, and
' the parameterless one selects M3. setSize copies the bore diameter and both depths from
' MyBase.parameter into fields, and three hole diameters from MyBase.parameterAna. At draw time,
' Common.parameter chooses the hole diameter by bolt-hole grade and the depth by the depth
' setting. checkZaguriFukasa compares that same depth with the thickness stored by setAtusa and
' lets the user confirm or cancel.
Imports System.Windows.Forms

Public Class CounterBore
    Inherits Plate

    '   座グリ穴寸法表
    Dim kiriAna1 As Double = 0.0
    ''' <summary>
    ''' kiriAna1 to kiriAna3 come from elements 0 to 2 of MyBase.parameterAna for the current size.
    ''' getAnaSize picks one of them by bolt-hole grade.
    ''' </summary>
    Dim kiriAna2 As Double = 0.0
    Dim kiriAna3 As Double = 0.0

    Dim atsusa As Double = 0.0

    ''' <summary>
    ''' zaguriAnakei is the full bore diameter and is halved when drawn. zaguriFukasaA and
    ''' zaguriFukasaB are the two depths that getZagurifukasa chooses between.
    ''' </summary>
    Dim zaguriAnakei As Double = 0.0
    Dim zaguriFukasaA As Double = 0.0
    Dim zaguriFukasaB As Double = 0.0

    Dim chgInfo As String = ""


    ''' <summary>
    ''' getMinDepth chooses depth A or B from this field, while checkZaguriFukasa and drawing choose
    ''' by Common.parameter.座グリ穴深さ.
    ''' </summary>
    Dim type As TypesCounterBore

    Sub New()

        MyBase.screwFeature = ScrewFeature.Ana
        MyBase.anaTomari = False

        MyBase.changeThickness = True

        ' setParameter must fill MyBase.parameter before setSize looks up the M3 row by key.
        setParameter()
        setSize("M3")
    End Sub

    ''' <summary>
    ''' This constructor selects no size, so the bore and depth fields stay 0.0 until setSize is
    ''' called.
    ''' </summary>
    Sub New(ByVal size As Double)
        MyBase.New(size)

        MyBase.screwFeature = ScrewFeature.Ana
        MyBase.anaTomari = False

        MyBase.changeThickness = True

        setParameter()
    End Sub

    Public Overrides Function getScrewName() As String

        Dim strl As String = "ザグリ穴"

        strl = strl & System.Environment.NewLine

        Return strl

    End Function

    Private Sub setParameter()

        'リストに要素を追加
        MyBase.sizeList = New ArrayList
        ' The list holds fifteen sizes from M3 to M48, matching the keys of the table below.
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

        'Diction作成

        'ザグリ穴
        MyBase.parameter.Add("M3", New Double() {3.6, 6.5, 2.7, 3.3}) 'M3 
        ' setSize reads element 1 as the bore diameter and elements 2 and 3 as depths A and B. For
        ' example, M6 gives a bore of 11.0 with depths 5.5 and 6.5.
        MyBase.parameter.Add("M4", New Double() {4.8, 8.0, 3.6, 4.4}) 'M4 
        MyBase.parameter.Add("M5", New Double() {5.8, 9.5, 4.6, 5.4}) 'M5 
        MyBase.parameter.Add("M6", New Double() {7.0, 11.0, 5.5, 6.5}) 'M6 
        MyBase.parameter.Add("M8", New Double() {10.0, 14.0, 7.4, 8.6}) 'M8 
        MyBase.parameter.Add("M10", New Double() {12.0, 17.5, 9.2, 10.8}) 'M10 
        MyBase.parameter.Add("M12", New Double() {14.5, 20.0, 11.0, 13.0}) 'M12 
        MyBase.parameter.Add("M14", New Double() {16.5, 23.0, 12.8, 15.2}) 'M14 
        MyBase.parameter.Add("M16", New Double() {18.5, 26.0, 14.5, 17.5}) 'M16 
        MyBase.parameter.Add("M20", New Double() {24.0, 32.0, 18.5, 21.5}) 'M20 
        MyBase.parameter.Add("M24", New Double() {28.0, 39.0, 22.5, 25.5}) 'M24 
        MyBase.parameter.Add("M30", New Double() {35.0, 48.0, 28.0, 32.0}) 'M30 
        MyBase.parameter.Add("M36", New Double() {42.0, 58.0, 34.0, 38.0}) 'M36 
        MyBase.parameter.Add("M42", New Double() {48.0, 67.0, 39.0, 44.0}) 'M42 
        MyBase.parameter.Add("M48", New Double() {56.0, 76.0, 45.0, 50.0}) 'M48 

    End Sub

    Public Overrides Function setSize(ByVal strSize As String) As Boolean
        Dim rtn As Boolean = False


        Dim parameterAll() As Double = MyBase.parameter(strSize)
        Dim parameterAna() As Double = MyBase.parameterAna(strSize)
        ' The fields change only when Common.SIZE returns an array. Otherwise sizeStr is still
        ' updated and False is returned.
        Dim sizeInfo() As Double = Common.SIZE(strSize)

        MyBase.sizeStr = strSize

        '>>[座グリ穴]----------------------------------------------------------------------------------------------+
        '│JISによるボルト穴等級と穴径                                                                            |
        '|────────────────┬──────────────┬──────────────────────────────────────────┤
        '│等級(JIS)      │適用ボルト径  │備考 この図は一例                                                        │
        '|────────────────┼──────────────|                                                                            |
        '|等級１           │M7,M8以上     │                                                                            │
        '|               |			  │┌───┐┌───┐┌───┐                            │
        '│粗い…M+0.4     │ボルト径+0.4  ││PCD*││PCD*││PCD*│    ┌──────────────────┐    │
        '│└───┴───┴───┘    │└───┴───┴───┘    │
        '|────────────────┼──────────────|                                                                            |
        '|等級２           │M5,M6,M8     │
        '|               │			  │┌───┐┌───┐┌───┐                            │
        '│中...M+0.2      │ボルト径+0.2  ││    ││    ││    │    ┌──────────────────┐    │
        '│└───┴───┴───┘    │└───┴───┴───┘    │
        '|────────────────┼──────────────|                                                                            |
        '|等級３           │M3,M5,M6     │                                                                            │
        '|               |			  │┌───┐┌───┐┌───┐                            │
        '│精密…M+0.05     │ボルト径+0.05 ││    ││    ││    │    ┌──────────────────┐    │
        '│└───┴───┴───┘    │└───┴───┴───┘    │
        '|────────────────┴──────────────┴──────────────────────────────────────────┤
        '|┌───────────────────────────────────────────────────────────────────────────┐|
        '|│ボルトサイズ(mm)       M6   M8   M10      M12      M14       M16        M20        │|
        '|├──────────────────┬────┬────┬──────┬──────┬───────┬────────┬────────┬──────┤|
        '|│ボルト径            │    │    │      │      │       │        │        │      │|
        '|├──────────────────┼────┼────┼──────┼──────┼───────┼────────┼────────┼──────┤|
        '|│座グリ穴深さの基準値│    │    │      │      │       │        │        │      │|
        '|└──────────────────┴────┴────┴──────┴──────┴───────┴────────┴────────┴──────┘|
        '+-----------------------------------------------------------------------------------------------------<<

        If sizeInfo IsNot Nothing Then
            ' Only element 1 of the size info is used here, as the screw size.
            MyBase.screwSize = sizeInfo(1)

            '座グリ内径 座グリ穴深
            zaguriAnakei = parameterAll(1)
            kiriAna1 = parameterAna(0)
            kiriAna2 = parameterAna(1)
            kiriAna3 = parameterAna(2)


            zaguriFukasaA = parameterAll(2)
            zaguriFukasaB = parameterAll(3)


            rtn = True
        End If

        Return rtn

    End Function

    '座グリ最小深さを返す
    Function getMinDepth(ByVal strSize As String) As Double

        ' min stays 0.0 when no row is found for the size.
        Dim min As Double

        Dim parameterAll() As Double = MyBase.parameter(strSize)

        If parameterAll IsNot Nothing Then
            ' Type A gives depth A, and any other type value gives depth B.
            If type = TypesCounterBore.A Then
                min = parameterAll(2)
            Else
                min = parameterAll(3)
            End If
        End If
        Return min

    End Function

    Public Overrides Function setAtusa(ByVal temp As Double) As Boolean
        Dim rtn As Boolean = True
        ' The value is kept here for drawing and checkZaguriFukasa, and also in MyBase.thickness.
        ' The result is always True.
        atsusa = temp
        MyBase.thickness = atsusa
        Return rtn
    End Function

    '座グリ深さをチェック
    Function checkZaguriFukasa() As Boolean

        Dim rtn As Boolean = False

        'マックス値で板厚よりおおきい
        ' The depth checked is the one drawn, chosen by Common.parameter.座グリ穴深さ.
        Dim fukasa As Double = getZagurifukasa()

        ' The test is strict, so a depth equal to the thickness also prompts. For example, M6
        ' depth B is 6.5: with atsusa 6.5 the dialog appears, but with atsusa 8 the method returns
        ' True silently.
        If fukasa < atsusa Then
            rtn = True
        Else
            Dim odr As DialogResult
            ' No (Button2) is the default button. Only an explicit Yes lets drawing go ahead.
            odr = MessageBox.Show("座グリ穴の深さが板厚以上となります。作図を実行してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If odr = DialogResult.Yes Then
                rtn = True
            Else
                rtn = False
            End If
        End If

        Return rtn

    End Function


    '(Ver1.32)
    Public Overrides Sub setDrawingList(ByVal list As List(Of Element))

        ' anaKei and zaguriAnaKei are radii, and every line is mirrored about x = 0.
        Dim anaKei As Double = getAnaSize() / 2.0
        Dim zaguriAnaKei As Double = Me.zaguriAnakei / 2.0
        Dim zaguriFukasa As Double = getZagurifukasa()

        Dim lt As CaeLineType
        Dim ltS As LineWidth
        Dim ltH As LineWidth

        'あたり線を書く
        If 線種構成 = Enum線種構成.全て実線 Then
            ' In both branches, all five outline lines use lt and ltS. With the other setting they
            ' are dotted and Thin.
            lt = CaeLineType.caeLineTypeContinuos
            ltH = LineWidth.Thin
            ltS = LineWidth.Solid
        Else

            lt = CaeLineType.caeLineTypeDotted
            ltH = LineWidth.Thin
            ltS = LineWidth.Thin
        End If


        ' The side view starts at y = 0. Two bore walls run down to the chosen depth, the bore
        ' floor crosses at that depth, and the narrower hole walls run from the depth to atsusa.
        ' For example, M6 with the 浅い setting puts the bore walls at x = ±5.5, ending at y = 5.5.
        list.Add(New Group)
        list.Add(New Line(zaguriAnaKei, 0.0, zaguriAnaKei, zaguriFukasa, lt, ltS))
        list.Add(New Line(-zaguriAnaKei, 0.0, -zaguriAnaKei, zaguriFukasa, lt, ltS))
        list.Add(New Line(zaguriAnaKei, zaguriFukasa, -zaguriAnaKei, zaguriFukasa, lt, ltS))

        list.Add(New Line(anaKei, zaguriFukasa, anaKei, atsusa, lt, ltS))
        list.Add(New Line(-anaKei, zaguriFukasa, -anaKei, atsusa, lt, ltS))

        list.Add(New GroupEnd)

    End Sub

    Public Overrides Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)

        Dim anaKei As Double = getAnaSize() / 2.0

        list.Add(New Group)
        ' The top view is two concentric full circles: the hole chosen by grade, and the bore.
        ' Both are continuous and Solid whatever the line-style setting.
        list.Add(New Arc(0.0, 0.0, anaKei, 0.0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New Arc(0.0, 0.0, zaguriAnakei / 2.0, 0.0, 2 * Math.PI, CaeLineType.caeLineTypeContinuos, LineWidth.Solid))
        list.Add(New GroupEnd(True))

    End Sub

    'ボルト穴等級による穴径を返す
    Private Function getAnaSize() As Double

        Dim anaSize As Double

        ' Grade 1 picks kiriAna1, grade 2 picks kiriAna2, and any other grade value picks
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

    '座グリ穴深さの設定による深さを返す
    Private Function getZagurifukasa() As Double

        Dim fukasa As Double

        ' The 浅い setting picks depth A, and every other setting picks depth B. Drawing and
        ' checkZaguriFukasa both use this choice.
        If Common.parameter.座グリ穴深さ = Enum座グリ穴深さ.浅い Then
            fukasa = zaguriFukasaA
        Else
            fukasa = zaguriFukasaB
        End If

        Return fukasa

    End Function

End Class
