''' <summary>
''' Draws the accumulated element list as entities in the CAE2D application's active picture.
''' Callers fill 作図List and set the reference point, angle and offset through set基準点 or set基準点上面.
''' DrawForCAD then shifts and rotates every element, connects to CAE2D, checks the active drawing
''' and picture, and hands each line or arc to DrawingLine or DrawingArc. Those helpers use the
''' PictureObj and serviceFunc that DrawForCAD assigns. Group and GroupEnd entries in the list
''' bracket the entities bundled into one CAE2D group.
''' </summary>
Public Class CAE2DManager

    ' CAE2Dオブジェクト格納用
    Private AppCaeObj As CAE2D.Application
    Private DrawObj As CAE2D.Draw
    Private PictureObj As CAE2D.Picture
    Private serviceFunc As CAE2D.ServiceFunction

    ' 作図用素材を蓄積するリスト
    Public 作図List As List(Of Element)
    Private 基準点 As Position
    Private 傾き As Double
    Private ofset As Double

    ''' <summary>
    ''' Defaults are a reference point at the origin and an angle of 1.5 passed to each element's
    ''' 回転. ofset stays 0 because it is not assigned here.
    ''' </summary>
    Public Sub New()
        基準点.SetPoint(0, 0)
        傾き = 1.5
        作図List = New List(Of Element)
    End Sub

    Public Sub set基準点(ByVal psx As Double, ByVal psy As Double, ByVal rad As Double, ByVal ofset As Double)
        基準点.SetPoint(psx, psy)
        傾き = rad
        Me.ofset = ofset
    End Sub

    ''' <summary>
    ''' Works like set基準点 but forces the Y offset to 0, so DrawForCAD only rotates and shifts.
    ''' </summary>
    Public Sub set基準点上面(ByVal psx As Double, ByVal psy As Double, ByVal rad As Double)
        基準点.SetPoint(psx, psy)
        傾き = rad
        ofset = 0
    End Sub

    ''' <summary>
    ''' 作図処理を行う
    ''' </summary>
    Public Sub DrawForCAD(ByVal 図面名 As String, ByVal 図象名 As String)
        Dim DrawsObj As CAE2D.Draws                  = Nothing
        Dim group As Group                          = Nothing
        Dim groups As CAE2D.Groups                  = Nothing
        Dim g As CAE2D.Group                        = Nothing
        Dim ep                                      = Nothing
        Dim stopW                                   = New System.Diagnostics.Stopwatch()

        ' offsetを加味する
        For Each e As Element In 作図List
            e.ofsetY(ofset)
        Next

        ' 座標を回転
        For Each e As Element In 作図List
            e.回転(基準点, 傾き)
        Next

        Try
            stopW.Start()
            ' CAE2Dのインスタンス生成
            AppCaeObj = CreateObject("CAE2D.Application")
            stopW.Stop()
            Console.WriteLine("TimeCAE2D = " + stopW.Elapsed.ToString())

            ' アクティブな図面、図象を取得
            If 図面名 = "未確定" Then
                stopW.Restart()
                DrawsObj = AppCaeObj.Draws()
                stopW.Stop()
                Console.WriteLine("TimeDraws = " + stopW.Elapsed.ToString())

                stopW.Restart()
                DrawObj = DrawsObj.ActiveDraw
                stopW.Stop()
                Console.WriteLine("TimeActiveDraw = " + stopW.Elapsed.ToString())

                stopW.Restart()
                PictureObj = DrawObj.ActivePicture
                stopW.Stop()
                Console.WriteLine("TimeActivePicture = " + stopW.Elapsed.ToString())
            Else
                DrawsObj = AppCaeObj.Draws()
                DrawObj = DrawsObj.ActiveDraw
                PictureObj = DrawObj.ActivePicture
                ' Both names must match the active drawing and picture. Otherwise an error box
                ' appears and PictureObj is cleared, which skips all drawing below while the
                ' method still returns normally.
                If DrawObj.Name.ToString() = 図面名 And PictureObj.Name.ToString() = 図象名 Then
                Else
                    MessageBox.Show("点指示をした図面、図象と違います。" + System.Environment.NewLine _
                                    + "作図処理を中止します。" + System.Environment.NewLine _
                                    + "図面名：" + DrawObj.Name.ToString() + System.Environment.NewLine _
                                    + "図象名：" + PictureObj.Name.ToString(), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    PictureObj = Nothing
                End If
            End If

            'ServiceFunctionオブジェクトを取得
            serviceFunc = AppCaeObj.ServiceFunction()

            ' Prints the stopwatch's last span. On the named branch it was never restarted, so
            ' this is still the application start-up time.
            System.Console.WriteLine("Time = " + stopW.Elapsed.ToString())

            If Not PictureObj Is Nothing Then
                For Each e As Element In 作図List

                    ' A Group entry opens a bundle: entities drawn after it are added to it below
                    ' until a GroupEnd closes it. With no bundle open, ep is simply overwritten by
                    ' the next entity.
                    If TypeOf e Is Group Then
                        group = CType(e, Group)
                    ElseIf TypeOf e Is Line Then
                        ep = DrawingLine(CType(e, Line))
                    ElseIf TypeOf e Is Arc Then
                        ep = DrawingArc(CType(e, Arc))
                    ElseIf TypeOf e Is GroupEnd Then
                        Dim ge As GroupEnd
                        ge = CType(e, GroupEnd)

                        ' With all set, every Group in the list that already has a CAE2D group
                        ' object is nested into the current one. Those groups must therefore end
                        ' earlier in the list.
                        If ge.all = True Then
                            For Each ele As Element In 作図List
                                If TypeOf ele Is Group Then
                                    Dim gp As Group
                                    gp = TryCast(ele, Group)
                                    If gp.myGroupObj IsNot Nothing Then
                                        group.Add(gp.myGroupObj)
                                    End If
                                End If
                            Next ' -for
                        End If

                        ' group must be non-null here, so each GroupEnd has to follow a Group. The
                        ' created CAE2D group is stored on the Group so a later all-GroupEnd can
                        ' nest it, and group is cleared to close the bundle.
                        group.MakeArray()

                        groups = PictureObj.Groups()
                        g = groups.Add(group.ElemObj, "")
                        group.myGroupObj = g
                        group = Nothing
                    End If

                    ' Adds only while a bundle is open. ep is cleared afterwards so the same
                    ' entity is added once.
                    If Not (group Is Nothing) And Not (ep Is Nothing) Then
                        group.Add(ep)
                        ep = Nothing
                    End If
                Next ' -for
            End If ' If Not PictureObj Is Nothing Then

        Catch ex As Exception
            Console.WriteLine(ex.Message)
            ' Logs the message, then passes the exception on to the caller.
            Throw ex
        Finally
            ' Drops only the application reference; DrawObj, PictureObj and serviceFunc keep their
            ' last values.
            If AppCaeObj IsNot Nothing Then
                AppCaeObj = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' 直線の描画
    ''' </summary>
    Private Function DrawingLine(ByVal line As Line) As Object
        Dim a As Position
        Dim b As Position
        Dim ln As CAE2D.Line
        Dim lns As CAE2D.Lines

        ' Needs PictureObj and serviceFunc from DrawForCAD. Only X and Y go to XYZ, and the entity
        ' is returned as Object so DrawForCAD can add it to a group.
        a = line.StartPoint
        b = line.EndPoint
        lns = PictureObj.Lines()
        ln = lns.Add(serviceFunc.XYZ(a.px, a.py), serviceFunc.XYZ(b.px, b.py))
        ln.Color = line.color
        ln.LineType = line.lineType

        ' Thin maps to the 細線 parameter and Solid to 太線; any other width falls back to 細線.
        If line.lineWidth = LineWidth.Thin Then
            ln.LineWidth = Common.parameter.細線
        ElseIf line.lineWidth = LineWidth.Solid Then
            ln.LineWidth = Common.parameter.太線
        Else
            ln.LineWidth = Common.parameter.細線
        End If

        Return ln

    End Function

    ''' <summary>
    ''' 円弧の描画
    ''' </summary>
    Private Function DrawingArc(ByVal arc As Arc) As Object
        Dim ar As CAE2D.Arc
        Dim ars As CAE2D.Arcs
        Dim c As Position
        Dim sdeg As Double
        Dim edeg As Double

        ' The element keeps its angles in radians, and they pass through MathClass.radTodeg before
        ' Arcs.Add.
        sdeg = MathClass.radTodeg(arc.startRad)
        edeg = MathClass.radTodeg(arc.endRad)
        c = arc.CenterPoint
        ars = PictureObj.Arcs()
        ar = ars.Add(serviceFunc.XYZ(c.px, c.py), arc.radius, sdeg, edeg)

        ar.Color = arc.color

        ar.LineType = arc.lineType
        If arc.lineWidth = LineWidth.Thin Then
            ar.LineWidth = Common.parameter.細線
        ElseIf arc.lineWidth = LineWidth.Solid Then
            ar.LineWidth = Common.parameter.太線
        Else
            ar.LineWidth = Common.parameter.細線
        End If

        Return ar
    End Function

    Private Sub test()
        ' Collects a line, an arc given only centre and radius, and a point into one array, then
        ' registers them together as a group named GRP.
        Dim e(0 To 2)
        Dim lns As CAE2D.Lines = PictureObj.Lines()
        e(0) = lns.Add(serviceFunc.XYZ(0, 40), serviceFunc.XYZ(50, 100))
        Dim ar As CAE2D.Arcs = PictureObj.Arcs()
        e(1) = ar.Add(serviceFunc.XYZ(0, 0), 50)
        Dim p As CAE2D.Points = PictureObj.Points()
        e(2) = p.Add(serviceFunc.XYZ(75, 150))

        Dim groups As CAE2D.Groups
        Dim group As CAE2D.Group

        groups = PictureObj.Groups()
        group = groups.Add(e, "GRP")
    End Sub
End Class
