''' <summary>
''' Screw subclass whose only code passes the size to the base constructor.
''' </summary>
Public Class Hole
    Inherits Screw

    Sub New(ByVal size As Double)
        MyBase.New(size)
    End Sub

End Class
