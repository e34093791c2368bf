' Stand-in for the CAE2D CAD system, which can't be had here; it is not CAE2D. It holds one open
' drawing, 図面1 with its active picture 図象1, for the whole process, keeps every entity added to
' that picture in order, and prints one line each to standard output when the process ends.
Imports System.Globalization

Namespace CAE2D

    Public Class Application
        Private Shared ReadOnly openDraws As New Draws()

        Public Function Draws() As Draws
            Return openDraws
        End Function

        Public Function ServiceFunction() As ServiceFunction
            Return New ServiceFunction()
        End Function
    End Class

    Public Class Draws
        Public ReadOnly Property ActiveDraw As New Draw()
    End Class

    Public Class Draw
        Public ReadOnly Property Name As String = "図面1"
        Public ReadOnly Property ActivePicture As New Picture()
    End Class

    Public Class Picture
        Public ReadOnly Property Name As String = "図象1"
        ' Every entity added to this picture, in order.
        Public ReadOnly Entities As New List(Of Object)

        Public Sub New()
            AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf PrintEntities
        End Sub

        Public Function Lines() As Lines
            Return New Lines With {.owner = Me}
        End Function

        Public Function Arcs() As Arcs
            Return New Arcs With {.owner = Me}
        End Function

        Public Function Points() As Points
            Return New Points With {.owner = Me}
        End Function

        Public Function Groups() As Groups
            Return New Groups With {.owner = Me}
        End Function

        Private Sub PrintEntities(ByVal sender As Object, ByVal e As EventArgs)
            For Each entity As Object In Entities
                Console.WriteLine(entity.ToString())
            Next
        End Sub

        Friend Shared Function Num(ByVal value As Double) As String
            Return value.ToString("0.####", CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class ServiceFunction
        Public Function XYZ(ByVal x As Double, ByVal y As Double) As Point
            Return New Point(x, y)
        End Function
    End Class

    Public Class Point
        Public ReadOnly X As Double
        Public ReadOnly Y As Double

        Public Sub New(ByVal x As Double, ByVal y As Double)
            Me.X = x
            Me.Y = y
        End Sub

        Public Overrides Function ToString() As String
            Return "POINT " & Picture.Num(X) & " " & Picture.Num(Y)
        End Function
    End Class

    Public Class Line
        Public ReadOnly StartPoint As Point
        Public ReadOnly EndPoint As Point
        Public Property Color As Integer
        Public Property LineType As Integer
        Public Property LineWidth As Integer

        Public Sub New(ByVal p1 As Point, ByVal p2 As Point)
            StartPoint = p1
            EndPoint = p2
        End Sub

        Public Overrides Function ToString() As String
            Return String.Join(" ", "LINE", Picture.Num(StartPoint.X), Picture.Num(StartPoint.Y), _
                               Picture.Num(EndPoint.X), Picture.Num(EndPoint.Y), Color, LineType, LineWidth)
        End Function
    End Class

    Public Class Arc
        Public ReadOnly Center As Point
        Public ReadOnly Radius As Double
        Public ReadOnly StartDeg As Double
        Public ReadOnly EndDeg As Double
        Public Property Color As Integer
        Public Property LineType As Integer
        Public Property LineWidth As Integer

        Public Sub New(ByVal center As Point, ByVal r As Double, ByVal startDeg As Double, ByVal endDeg As Double)
            Me.Center = center
            Radius = r
            Me.StartDeg = startDeg
            Me.EndDeg = endDeg
        End Sub

        Public Overrides Function ToString() As String
            Return String.Join(" ", "ARC", Picture.Num(Center.X), Picture.Num(Center.Y), Picture.Num(Radius), _
                               Picture.Num(StartDeg), Picture.Num(EndDeg), Color, LineType, LineWidth)
        End Function
    End Class

    Public Class Group
        Public ReadOnly Name As String
        Public ReadOnly Members As Object()

        Public Sub New(ByVal members As Object(), ByVal name As String)
            Me.Members = members
            Me.Name = name
        End Sub

        Public Overrides Function ToString() As String
            Return "GROUP " & Name & " " & Members.Length
        End Function
    End Class

    ' Base of the collections a Picture hands out; each adds to its owner's entities.
    Public Class PictureCollection
        Friend owner As Picture

        Protected Function Keep(Of T)(ByVal entity As T) As T
            owner.Entities.Add(entity)
            Return entity
        End Function
    End Class

    Public Class Lines
        Inherits PictureCollection

        Public Function Add(ByVal p1 As Point, ByVal p2 As Point) As Line
            Return Keep(New Line(p1, p2))
        End Function
    End Class

    Public Class Arcs
        Inherits PictureCollection

        ' Without angles the arc is a full circle.
        Public Function Add(ByVal center As Point, ByVal r As Double, Optional ByVal startDeg As Double = 0, Optional ByVal endDeg As Double = 360) As Arc
            Return Keep(New Arc(center, r, startDeg, endDeg))
        End Function
    End Class

    Public Class Points
        Inherits PictureCollection

        Public Function Add(ByVal p As Point) As Point
            Return Keep(p)
        End Function
    End Class

    Public Class Groups
        Inherits PictureCollection

        Public Function Add(ByVal elements As Object(), ByVal name As String) As Group
            Return Keep(New Group(elements, name))
        End Function
    End Class

End Namespace
