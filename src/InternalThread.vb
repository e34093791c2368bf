''' <summary>
''' Adds a per-size parameter table to Screw, and checkSize reports whether a size name has an entry
''' there. A lookup exception and a stored Nothing both count as absent.
''' </summary>
Public Class InternalThread
    Inherits Screw

    Public parameter As New Dictionary(Of String, Double())

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal size As Double)
        MyBase.New(size)
    End Sub

    Public Overrides Function checkSize(ByVal strSize As String) As Boolean
        Dim value() As Double
        Try
            value = parameter.Item(strSize)
        Catch ex As Exception
            value = Nothing
        End Try
        If value Is Nothing Then
            Return False
        End If
        Return True

    End Function
End Class
