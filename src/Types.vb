' Enumerations for drawing attributes: line width, colour and line type. Members have no explicit
' values, so each counts up from zero in declared order, and inserting or reordering members
' changes every stored number.
Option Explicit On 
Option Strict On

''' <summary>
''' Thin is 0 and Solid is 1; these differ from caeLineWidthThin (2) and caeLineWidthSolid (4)
''' below.
''' </summary>
Public Enum LineWidth
    Thin
    Solid
End Enum

Public Enum caeLineWidth
    caeLineWidthDefault
    caeLineWidthExtraThin
    caeLineWidthThin
    caeLineWidth3
    caeLineWidthSolid
    caeLineWidth5
    caeLineWidth6
    caeLineWidth7
    caeLineWidthThick
    caeLineWidth9
    caeLineWidth10
    caeLineWidth11
    caeLineWidth12
    caeLineWidth13
    caeLineWidth14
    caeLineWidthBold
End Enum

''' <summary>
''' caeColorTranspar is 0, so an unset CaeColor field holds it; CaeColorGray, the last member, is
''' 31.
''' </summary>
Public Enum CaeColor
    caeColorTranspar
    caeColorBlue
    caeColorGreen
    caeColorCyan
    caeColorRed
    caeColorPurple
    caeColorYellow
    caeColorWhite
    caeColorMadderRed
    caeColorOrange
    caeColorBeige
    caeColorVermillion
    caeColorPink
    caeColorRedPurple
    caeColorBluePurple
    caeColorUltraMarine
    caeColorLightBlue
    caeColorPastelBlue
    caeColorSkyBlue
    caeColorBabyBlue
    caeColorBlueGreen
    caeColorPaleCyan
    caeColorPaleGreen
    caeColorYellowGreen
    caeColorForestGreen
    caeColorTanGreen
    caeColorDeepGreen
    caeColorOlive
    CaeColorYellowOcher
    CaeColorBrown
    CaeColorKhaki
    CaeColorGray
End Enum

''' <summary>
''' caeLineTypeDefault is 0 and is the value of any unset field; the last member,
''' caeLineTypeChainDoubleDashed3, is 13.
''' </summary>
Public Enum CaeLineType
    caeLineTypeDefault
    caeLineTypeContinuos
    caeLineTypeDotted
    caeLineTypeDotted2
    caeLineTypeDotted3
    caeLineTypeDashed
    caeLineTypeDashed2
    caeLineTypeDashed3
    caeLineTypeChain
    caeLineTypeChain2
    caeLineTypeChain3
    caeLineTypeChainDoubleDashed
    caeLineTypeChainDoubleDashed2
    caeLineTypeChainDoubleDashed3
End Enum
