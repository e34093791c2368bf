''' <summary>
''' Mutable X/Y value type: SetOfset adds another position, while SetYOfset subtracts from Y (y 8,
''' offset 3 gives 5).
''' </summary>
Public Structure Position

    Public px As Double
    Public py As Double

    Public Sub SetPoint(ByVal px As Double, ByVal py As Double)
        Me.px = px
        Me.py = py
    End Sub

    Public Sub SetOfset(ByVal pos As Position)
        Me.px = Me.px + pos.px
        Me.py = Me.py + pos.py
    End Sub

    Public Sub SetYOfset(ByVal ofsetY As Double)
        Me.py = Me.py - ofsetY
    End Sub

End Structure
