''' <summary>
''' A plain value type holding one screw's numeric dimensions as Doubles, two Boolean flags and a
''' PlateType.
''' </summary>
Public Structure NejInformation

    Public size As Double
    Public zenNeji As Boolean
    Public pich As Double
    Public nejibuNagasa As Double
    Public nejiNagasa As Double
    Public 頭側余裕シロ As Double
    Public 先側余裕シロ As Double
    Public ネジ込み量 As Double
    Public タップ余裕シロ As Double

    Public 板 As PlateType
    Public tap状態 As Boolean

End Structure
