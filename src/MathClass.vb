' Provides 2D geometry for drawing: value structures for points, lines, circles and arcs, with
' setters and a translation by a Position, plus shared MathClass routines for degree and radian
' conversion, line and circle intersection, rotation about a point, direction angle, perpendicular
' offset, arc construction and Y-axis mirroring. Angles are radians measured from +x by Atan2.
' Because the structures are value types, routines that take them ByRef change the caller's value,
' while ByVal routines return new values.
Option Strict On
''' <summary>
''' 点
''' </summary>
Public Structure MathPoint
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

    ''' <summary>
    ''' Subtracts the offset, unlike SetOfset, which adds.
    ''' </summary>
    Public Sub SetYOfset(ByVal ofsetY As Double)
        Me.py = Me.py - ofsetY
    End Sub

End Structure

''' <summary>
''' 直線
''' </summary>
Public Structure MathLine
    Public s As MathPoint
    Public e As MathPoint
    Public Sub SetPoint(ByVal spx As Double, ByVal spy As Double, ByVal epx As Double, ByVal epy As Double)
        Me.s.px = spx
        Me.s.py = spy
        Me.e.px = epx
        Me.e.py = epy
    End Sub

    Public Sub SetOfset(ByVal pos As Position)
        Me.s.SetOfset(pos)
        Me.e.SetOfset(pos)
    End Sub

End Structure

''' <summary>
''' 円
''' </summary>
Public Structure MathCircle
    Public c As MathPoint
    Public r As Double

    Public Sub SetPoint(ByVal px As Double, ByVal py As Double, ByVal rr As Double)
        Me.c.px = px
        Me.c.py = py
        Me.r = rr
    End Sub

    Public Sub SetOfset(ByVal pos As Position)
        Me.c.SetOfset(pos)
    End Sub

End Structure

''' <summary>
''' 円弧
''' </summary>
Public Structure MathArc
    Public c As MathPoint
    Public r As Double
    ''' <summary>
    ''' Start and end angles in radians; the 円弧生成 routines fill them with Atan2 results between -π
    ''' and π.
    ''' </summary>
    Public srad As Double
    Public erad As Double
    Public Sub SetPoint(ByVal px As Double, ByVal py As Double, ByVal rr As Double, ByVal srd As Double, ByVal erd As Double)
        Me.c.px = px
        Me.c.py = py
        Me.r = rr
        Me.srad = srd
        Me.erad = erd
    End Sub
End Structure

''' <summary>
''' 算数クラス
''' </summary>
Public Class MathClass

    Public Shared Function degTorad(ByVal deg As Double) As Double
        Return deg * Math.PI / 180.0
    End Function
    Public Shared Function radTodeg(ByVal rad As Double) As Double
        Return rad * 180.0 / Math.PI
    End Function

    ''' <summary>
    ''' Treats the line as S + t(E - S) and solves for distance r from the centre: j is the dot and
    ''' c the cross product of the direction with (C - S), giving t = (j ± k) / l, and the larger
    ''' root t1 wins when it is not negative. Example: S(10,0), E(10,10), centre (0,0), r 15 gives c
    ''' 100, j 0, k ≈ 111.8, l 100, t1 ≈ 1.118, so mp is (10, 11.18).
    ''' </summary>
    Public Shared Function 円と直線の交点(ByVal line As MathLine, ByVal circle As MathCircle, ByRef mp As MathPoint) As Boolean
        Dim b, c, d, e, f, g, h, i, j, k, l As Double
        d = line.e.px - line.s.px
        e = line.e.py - line.s.py
        f = line.s.px
        g = line.s.py

        h = circle.c.px
        i = circle.c.py
        b = circle.r

        Dim t1, t2 As Double
        Dim r1x, r1y As Double

        c = d * (i - g) - e * (h - f)
        j = d * (h - f) + e * (i - g)
        ' If the line misses the circle the square root argument is negative, and if start equals
        ' end l is zero; either case, like both roots behind the start point, puts the origin into
        ' mp and returns False.
        k = Math.Sqrt((d * d + e * e) * b * b - c * c)
        l = d * d + e * e
        t1 = (j + k) / l
        t2 = (j - k) / l

        If (t1 >= 0) Then
            r1x = d * t1 + f
            r1y = e * t1 + g
        ElseIf (t2 >= 0) Then
            r1x = d * t2 + f
            r1y = e * t2 + g
        Else
            r1x = 0
            r1y = 0
        End If

        mp.px = r1x
        mp.py = r1y

        Return (t1 >= 0 Or t2 >= 0)
    End Function

    ''' <summary>
    ''' Rotates counterclockwise about the reference point by moving it to the origin, applying the
    ''' rotation matrix, and moving back; (1,0) about (0,0) by π/2 becomes about (0,1).
    ''' </summary>
    Shared Sub 点回転(ByVal 基準点 As MathPoint, ByRef 対象点 As MathPoint, ByVal 角度rad As Double)
        Dim t, 対象点sh As MathPoint
        対象点sh.px = 対象点.px - 基準点.px
        対象点sh.py = 対象点.py - 基準点.py

        t.px = 対象点sh.px * Math.Cos(角度rad) - 対象点sh.py * Math.Sin(角度rad)
        t.py = 対象点sh.px * Math.Sin(角度rad) + 対象点sh.py * Math.Cos(角度rad)

        対象点.px = t.px + 基準点.px
        対象点.py = t.py + 基準点.py
    End Sub

    ''' <summary>
    ''' Rotates both endpoints about the same point in the caller's line and always returns True.
    ''' </summary>
    Public Shared Function 直線の回転(ByRef line As MathLine, ByVal point As MathPoint, ByVal rad As Double) As Boolean
        点回転(point, line.s, rad)
        点回転(point, line.e, rad)
        Return True
    End Function

    ''' <summary>
    ''' Direction angle from start to end; (0,0) to (0,10) gives π/2, and a zero-length line gives
    ''' 0.
    ''' </summary>
    Public Shared Function 直線の傾き(ByVal line As MathLine) As Double
        Dim b, c As Double
        b = line.e.px - line.s.px
        c = line.e.py - line.s.py
        Dim t As Double = Math.Atan2(c, b)
        Return t
    End Function

    ''' <summary>
    ''' Moves both endpoints by len along the normal (-sin t, cos t), which is the left side of the
    ''' direction. Example: (10,0)-(10,10) has t = π/2, so len 5 gives (5,0)-(5,10); a negative len
    ''' moves the line to the right.
    ''' </summary>
    Public Shared Function 直線平行移動(ByRef line As MathLine, ByVal len As Double) As Boolean
        Dim t As Double = 直線の傾き(line)
        Dim osx As Double = len * Math.Sin(t)
        Dim osy As Double = len * Math.Cos(t)
        line.s.px = line.s.px - osx
        line.s.py = line.s.py + osy
        line.e.px = line.e.px - osx
        line.e.py = line.e.py + osy
        Return True
    End Function

    Shared Sub New()
        Dim circle As MathCircle
        circle.c.px = 0
        circle.c.py = 0
        circle.r = 15.0
        Dim line As MathLine
        line.s.px = 10
        line.s.py = 0
        line.e.px = 10
        line.e.py = 10
        直線の回転(line, line.s, degTorad(5))
        直線平行移動(line, 5)


        Dim tmp As MathPoint
        円と直線の交点(line, circle, tmp)

        line.e.px = tmp.px
        line.e.py = tmp.py
        直線平行移動(line, -5)

        Dim sp, ep As MathPoint
        sp = tmp
        ep.px = -tmp.px
        ep.py = tmp.py
        circle.r = 20
        Dim arc1 As MathArc = 円弧生成CLL(circle, sp, ep)
        circle.c = tmp
        circle.r = 5
        Dim arc2 As MathArc = 円弧生成CLL(circle, sp, ep)

    End Sub


    ''' <summary>
    ''' 中心、始点、終点から円弧の開始角終了角度を求める
    ''' </summary>
    ''' <param name="circle">中心</param>
    ''' <param name="sp">円弧の始点</param>
    ''' <param name="ep">円弧の終点</param>
    Public Shared Function 円弧生成CLL(ByVal circle As MathCircle, ByVal sp As MathPoint, ByVal ep As MathPoint) As MathArc
        Dim arc As MathArc
        Dim line As MathLine
        line.s = circle.c
        line.e = sp
        ' The angles come only from directions to sp and ep, and the radius is copied from circle,
        ' so the points are not checked to lie on it.
        arc.srad = 直線の傾き(line)
        line.s = circle.c
        line.e = ep
        arc.erad = 直線の傾き(line)
        arc.c = circle.c
        arc.r = circle.r
        Return arc
    End Function

    ''' <summary>
    ''' 中心、始点、終了角度から円弧の開始角終了角度を求める
    ''' </summary>
    ''' <param name="circle">中心</param>
    ''' <param name="sp">円弧の始点</param>
    ''' <param name="erad">円弧の終了角</param>
    Public Shared Function 円弧生成CLRE(ByVal circle As MathCircle, ByVal sp As MathPoint, ByVal erad As Double) As MathArc
        Dim arc As MathArc
        Dim line As MathLine
        line.s = circle.c
        line.e = sp
        arc.srad = 直線の傾き(line)
        ' erad is taken as given, so the caller must pass radians.
        arc.erad = erad
        arc.c = circle.c
        arc.r = circle.r
        Return arc
    End Function

    ''' <summary>
    ''' 中心、開始角度、終点から円弧の開始角終了角度を求める
    ''' </summary>
    ''' <param name="circle">中心</param>
    ''' <param name="srad">円弧の開始角</param>
    ''' <param name="ep">円弧の終点</param>
    Public Shared Function 円弧生成CLRS(ByVal circle As MathCircle, ByVal srad As Double, ByVal ep As MathPoint) As MathArc
        Dim arc As MathArc
        Dim line As MathLine
        line.s = circle.c
        line.e = ep
        arc.erad = 直線の傾き(line)
        arc.srad = srad
        arc.c = circle.c
        arc.r = circle.r
        Return arc
    End Function

    ''' <summary>
    ''' 直線のY軸ミラー
    ''' </summary>
    Shared Function 直線Y軸ミラー(ByVal line As MathLine) As MathLine
        ' Starts from a copy, so both y values stay and only x is negated.
        Dim mline As MathLine = line
        mline.s.px = -line.s.px
        mline.e.px = -line.e.px
        Return mline
    End Function

    ''' <summary>
    ''' 円弧のY軸ミラー
    ''' </summary>
    Shared Function 円弧Y軸ミラー(ByVal arc As MathArc) As MathArc
        ' Mirroring maps an angle θ to π - θ; an arc from 0 to π/2 becomes srad π/2 and erad π.
        Dim marc As MathArc
        marc.c.px = -arc.c.px
        marc.c.py = arc.c.py
        marc.r = arc.r
        ' Mirroring reverses the direction, so the mirrored end angle starts the arc.
        marc.srad = Math.PI - arc.erad
        marc.erad = Math.PI - arc.srad
        Return marc
    End Function

End Class
