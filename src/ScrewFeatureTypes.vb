''' <summary>
''' Enumerations classifying screw features and drawing options; each ends with a Max member, and
''' all but TypesCounterBore start with Unknown, which makes it the default of any unset field.
''' </summary>
Public Enum ScrewFeature
    Unknown
    Ana
    Neji
    Max
End Enum

Public Enum ScrewType
    Unknown
    Osu
    Mesu
    Plate
    Max
End Enum

Public Enum Enum線種構成
    Unknown
    全て実線
    板部点線
    Max
End Enum

Public Enum Enum座グリ穴深さ
    Unknown
    浅い
    深い
    Max
End Enum

Public Enum Enum六角向き
    Unknown
    向き１
    向き２
    Max
End Enum

Public Enum Enumボルト穴等級
    Unknown
    等級１
    等級２
    等級３
    Max
End Enum

''' <summary>
''' This has no Unknown member, so an unset field of this type defaults to A, which is zero.
''' </summary>
Public Enum TypesCounterBore
    A
    B
    Max
End Enum

Public Enum TypesNutPosition
    Unknown
    High
    Low
    Max
End Enum

Public Enum PlateType
    Unknown
    キリ穴
    タップ穴
    タップ穴止まり
    Max
End Enum
