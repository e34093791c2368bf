''' <summary>
''' Holds the mutable drawing settings with their defaults: thin and thick line widths, thread,
''' bolt-hole, counterbore and pilot-depth options, and the tap notice flag.
''' </summary>
Public Class ParameterClass
    Public 細線 As caeLineWidth = caeLineWidth.caeLineWidthExtraThin
    Public 太線 As caeLineWidth = caeLineWidth.caeLineWidthSolid
    Public 不完全ネジ部考慮 As Boolean = True
    Public 不完全ネジ部ピッチ数 As Double = 2
    Public ボルト穴等級 As Enumボルト穴等級 = Enumボルト穴等級.等級３
    Public 座グリ穴深さ As Enum座グリ穴深さ = Enum座グリ穴深さ.深い
    Public 下穴深さピッチ数 As Double = 5
    Public タップ穴止め注意表示 As Boolean = True
End Class
