' Sets up a base for plate-like parts. Both constructors set screwType to Plate and create the
' parameter and parameterAna dictionaries before setParameter fills parameterAna, because adding
' to a Nothing dictionary would throw. parameter is left empty here, so checkSize returns False
' for any size until other code fills it.
Option Explicit On

Public Class Plate
    Inherits Screw

    '第一パラメータ
    Public parameter As Dictionary(Of String, Double())
    '穴留
    Public anaTomari As Boolean = False
    '穴用のパラメータ
    Public parameterAna As Dictionary(Of String, Double())
    Public changeThickness As Boolean = False

    'コンストラクタ
    Sub New()
        MyBase.New()
        screwType = ScrewType.Plate
        parameter = New Dictionary(Of String, Double())
        parameterAna = New Dictionary(Of String, Double())
        Call setParameter()
    End Sub

    'コンストラクタ
    Sub New(ByVal size As Double)
        MyBase.New(size)
        screwType = ScrewType.Plate
        parameter = New Dictionary(Of String, Double())
        parameterAna = New Dictionary(Of String, Double())
        Call setParameter()
    End Sub

    Private Sub setParameter()
        ' There are twenty keys, M1.6 through M64, each with three ascending values; a repeated
        ' key would make Dictionary.Add throw during construction.
        parameterAna.Add("M1.6", New Double() {1.7, 1.8, 2.0})
        parameterAna.Add("M2", New Double() {2.2, 2.4, 2.6})
        parameterAna.Add("M2.5", New Double() {2.7, 2.9, 3.1})
        parameterAna.Add("M3", New Double() {3.2, 3.4, 3.6})
        parameterAna.Add("M4", New Double() {4.3, 4.5, 4.8})

        parameterAna.Add("M5", New Double() {5.3, 5.5, 5.8})
        parameterAna.Add("M6", New Double() {6.4, 6.6, 7.0})
        parameterAna.Add("M8", New Double() {8.4, 9.0, 10.0})
        parameterAna.Add("M10", New Double() {10.5, 11.0, 12.0})
        parameterAna.Add("M12", New Double() {13.0, 13.5, 14.5})

        parameterAna.Add("M14", New Double() {15.0, 15.5, 16.5})
        parameterAna.Add("M16", New Double() {17.0, 17.5, 18.5})
        parameterAna.Add("M20", New Double() {21.0, 22.0, 24.0})
        parameterAna.Add("M24", New Double() {25.0, 26.0, 28.0})
        parameterAna.Add("M30", New Double() {31.0, 33.0, 35.0})
        parameterAna.Add("M36", New Double() {37.0, 39.0, 42.0})

        parameterAna.Add("M42", New Double() {43.0, 45.0, 48.0})
        parameterAna.Add("M48", New Double() {50.0, 52.0, 56.0})
        parameterAna.Add("M56", New Double() {58.0, 62.0, 66.0})
        parameterAna.Add("M64", New Double() {66.0, 70.0, 74.0})
    End Sub

    '寸法指定Verify
    Overrides Function checkSize(strSize As String) As Boolean
        Dim aryDbl() As Double = Nothing
        ' TryGetValue does not throw for an absent key; it leaves aryDbl Nothing, so an unknown
        ' size returns False, and so does a key mapped to a Nothing array.
        parameter.TryGetValue(strSize, aryDbl)
        If aryDbl Is Nothing Then
            checkSize = False
        Else
            checkSize = True
        End If
    End Function

    Overridable Function setAtusa(temp As Double) As Boolean
        ' This method is Overridable so a subclass can accept a thickness; the version here
        ' returns False for every value.
        Return False
    End Function

End Class
