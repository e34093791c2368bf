''' <summary>
''' Holds the state subclasses share: the selected size string, the numeric size, root diameter,
''' ofset, thickness, screwFeature and 六角向き. It also supplies Overridable hooks whose defaults do
''' nothing: setSize and checkSize return False, the drawing methods add no elements, getInfo and
''' getScrewName return "", and both diameter queries return 0. Subclasses fill the fields in
''' setSize, and callers read them back through size, sizeName and getThickness.
''' </summary>
Public Class Screw

    Public screwType As ScrewType
    Public sizeList As ArrayList
    '選択中のサイズ　文字　"M3"
    Protected sizeStr As String
    'サイズの値　M3なら3
    Protected screwSize As Double = 0
    '谷径
    Protected taniKei As Double = 0
    '上下図の倍率
    Protected bairitsu As Double = 0.0
    'XorY軸からのずれ
    Public ofset As Double = 0
    '素材の厚み 板状のネジにのみ適用
    Protected thickness As Double = 0
    '形状
    Public screwFeature As ScrewFeature

    '六角向き
    Public 六角向き As Enum六角向き

    'コンストラクタ
    Sub New()
        screwSize = 0
    End Sub

    'コンストラクタ
    Sub New(ByVal size As Double)
        screwSize = size
    End Sub

    'サイズ
    ReadOnly Property size() As Double
        Get
            Return screwSize
        End Get
    End Property

    'サイズ
    ReadOnly Property sizeName() As String
        Get
            ' sizeName stays Nothing until a subclass's setSize assigns sizeStr.
            Return sizeStr
        End Get
    End Property

    Overridable Sub setDrawingList(ByVal list As List(Of Element))

    End Sub

    Overridable Sub setDrawingListTop(ByVal list As List(Of Element), ByVal isOnly As Boolean)

    End Sub

    Overridable Sub setDrawingListTop(ByVal list As List(Of Element), ByVal minD As Double, maxD As Double)

    End Sub

    '素材の厚み
    Function getThickness() As Double
        Return thickness
    End Function

    Overridable Function setSize(ByVal strSize As String) As Boolean
        Dim rtn As Boolean = False

        Return rtn
    End Function

    'サイズチェック
    Overridable Function checkSize(ByVal strSize As String) As Boolean
        Dim rtn As Boolean = False

        Return rtn
    End Function

    Overridable Function getInfo() As String
        Return ""
    End Function

    Overridable Function getScrewName() As String
        Return ""
    End Function

    '最小外径
    Overridable Function getDiameterMin() As Double
        Return 0
    End Function

    '上側から見た外径値を返す
    Overridable Function getDiameterMax() As Double
        Return 0
    End Function

End Class
