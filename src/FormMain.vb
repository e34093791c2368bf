''' <summary>
''' Builds a fastener stack (bolt or screw, washers, nuts, holes) interactively and hands it to a
''' ScrewSet that draws it. On Shown, the command-line arguments give two names and a start and end
''' point; the distance between the points becomes the plate thickness and their direction the tilt.
''' A bolt or screw button, or the first other part added to an empty stack, sets 基準要素, whose sizes
''' fill ComboBoxSize. Every change ends in 要素表示リスト更新, which refreshes the 15 rows and the check
''' results, then calls 要素ボタン設定 to decide which parts may come next. The drawing button copies radio
''' choices into the shared parameter object, draws in side or top view, then saves and closes in
''' every case.
''' </summary>
Public Class FormMain
    ''' <summary>
    ''' 図面名 and 図象名 come from cmds(1) and cmds(2), or are "未確定" when no arguments are given; both go
    ''' to the labels and to the ScrewSet constructor.
    ''' </summary>
    Private 図面名 As String
    Private 図象名 As String
    ''' <summary>
    ''' psx, psy and pex, psy are the start and end point from cmds(3) to cmds(6), or (0,0) to
    ''' (0,10) without arguments; they yield 板厚 and 傾き, and psx, psy is the drawing origin.
    ''' </summary>
    Private psx As Double
    Private psy As Double
    Private pex As Double
    Private pey As Double
    ''' <summary>
    ''' 板厚 is the distance between the two points, set once in Shown and passed to every hole-adding
    ''' call.
    ''' </summary>
    Private 板厚 As Double
    ''' <summary>
    ''' 傾き is the point direction minus π/2, so a pair pointing straight up (+y) gives 0.
    ''' </summary>
    Private 傾き As Double
    Private 構成List As List(Of Screw)
    ''' <summary>
    ''' 基準要素 is the reference element: it is passed to each washer, nut and hole add, and its
    ''' sizeList fills ComboBoxSize; it is reset to Nothing when the list becomes empty.
    ''' </summary>
    Private 基準要素 As Screw
    Private screwSetData As ScrewSet
    ''' <summary>
    ''' Row i of these 15 text boxes shows the i-th element of screwSetData.screwList; MakeControl
    ''' fills both arrays.
    ''' </summary>
    Private 名称textBoxs(14) As TextBox
    Private 厚さtextBoxs(14) As TextBox
    ''' <summary>
    ''' Each button array has one more slot than MakeControl fills, so the last slot stays Nothing;
    ''' this is why the 全設定 helpers test IsNot Nothing.
    ''' </summary>
    Private 要素オスbuttons(4) As Button
    Private 要素穴buttons(4) As Button
    Private 要素WSbuttons(3) As Button
    Private 要素Nutbuttons(2) As Button
    Private setIndex As Integer = 0
    ''' <summary>
    ''' beforeString holds a pitch box's text from Enter, so Validating can put it back after
    ''' invalid input.
    ''' </summary>
    Private beforeString As String
    ''' <summary>
    ''' keepSizeIndex is the combo index saved on Enter, used to revert a size that changeSize
    ''' rejects.
    ''' </summary>
    Private keepSizeIndex As Integer

    ''' <summary>
    ''' The order matters here: MakeControl must fill the arrays before anything loops over them,
    ''' screwSetData must exist before 要素ボタン設定 reads screwList.Count, and the view radio buttons
    ''' must be set before that same call reads them.
    ''' </summary>
    Private Sub FormMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim cmds() As String
        Dim cmd As String
        Dim img As System.Drawing.Bitmap = PictureBox1.Image
        img.MakeTransparent()

        cmds = System.Environment.GetCommandLineArgs()

        ' The raw command line and each parsed argument are written to TextBox1 and the console,
        ' but TextBox1 is hidden just below, so the log is not shown on the form.
        TextBox1.AppendText(System.Environment.CommandLine & vbCrLf)
        For Each cmd In cmds
            TextBox1.AppendText(cmd & vbCrLf)
            System.Console.WriteLine(cmd)
        Next
        板厚 = 10.0

        TextBox1.Visible = False
        ' Any argument beyond the program path is taken to mean the full set, so cmds(1) to
        ' cmds(6) are all read; Double.Parse uses the current culture and throws on text that is
        ' not a number.
        If (cmds.Count > 1) Then
            図面名 = cmds(1)
            図象名 = cmds(2)
            TextBox1.AppendText("*******" & vbCrLf)
            TextBox1.AppendText(cmds(3) & vbCrLf)
            TextBox1.AppendText(cmds(4) & vbCrLf)
            TextBox1.AppendText(cmds(5) & vbCrLf)
            TextBox1.AppendText(cmds(6) & vbCrLf)

            psx = Double.Parse(cmds(3))
            psy = Double.Parse(cmds(4))
            pex = Double.Parse(cmds(5))
            pey = Double.Parse(cmds(6))
        Else
            図面名 = "未確定"
            図象名 = "未確定"
            ' Without arguments the drawing button starts disabled; 要素表示リスト更新 enables it again
            ' once the list has items. The fallback points give 板厚 10 and 傾き 0.
            Button作図実行.Enabled = False
            psx = 0.0
            psy = 0.0
            pex = 0.0
            pey = 10.0
        End If
        板厚 = Math.Sqrt((psx - pex) ^ 2 + (psy - pey) ^ 2)

        傾き = getRadian(psx, psy, pex, pey) - Math.PI / 2.0

        ' Worked values for the lines above: points (0,0) to (0,10) give sqrt(0+100) = 10 and
        ' Atan2(10,0) − π/2 = 0; points (0,0) to (5,0) give 5 and −π/2.
        MakeControl()
        Me.Label図面名.Text = 図面名
        Me.Label図象名.Text = 図象名
        ' "0.####" shows at most four decimals and drops trailing zeros, so 10 prints as "10" and
        ' 12.5 as "12.5".
        Me.Label板厚.Text = 板厚.ToString("0.####")
        構成List = New List(Of Screw)
        基準要素 = Nothing

        ' This single ScrewSet instance receives every add, delete, size change, length change and
        ' draw call from this form.
        screwSetData = New ScrewSet(図面名, 図象名)
        SetupForm()

        Button項目削除.Enabled = False
        Button全削除.Enabled = False
        GroupBoxネジ長さ調整.Enabled = False
        ' Identical points select the top view; then 板厚 is 0 and Atan2(0,0) returns 0, so 傾き is
        ' −π/2. The fallback points differ, so a start without arguments gets the side view.
        If (psx = pex And psy = pey) Then
            RadioButton上面.Checked = True
        Else
            RadioButton側面.Checked = True
        End If
        要素ボタン設定()

        ' The title carries the executing assembly's version number.
        Me.Text = String.Format("ネジ作図 for CAE2D Ver.{0}", _
                                System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString())
    End Sub

    ''' <summary>
    ''' Mirrors the shared parameter values into the controls. Any ボルト穴等級 other than 等級１ or 等級２
    ''' shows as 3級, and any 座グリ穴深さ other than 浅い shows as 深い. SetParameter copies these two back;
    ''' the pitch values go back through Validating and 条件更新.
    ''' </summary>
    Private Sub SetupForm()
        CheckBox不完全ネジ部考慮.Checked = parameter.不完全ネジ部考慮
        TextBoxピッチ数.Text = parameter.不完全ネジ部ピッチ数.ToString()
        If (parameter.ボルト穴等級 = Enumボルト穴等級.等級１) Then
            RadioButton穴１級.Checked = True
        ElseIf (parameter.ボルト穴等級 = Enumボルト穴等級.等級２) Then
            RadioButton穴２級.Checked = True
        Else
            RadioButton穴３級.Checked = True
        End If
        If (parameter.座グリ穴深さ = Enum座グリ穴深さ.浅い) Then
            RadioButton座グリ浅い.Checked = True
        Else
            RadioButton座グリ深い.Checked = True
        End If

        TextBox下穴ピッチ数.Text = parameter.下穴深さピッチ数.ToString()

        ' The hex-direction and line-type choices are not loaded from parameter; they always start
        ' at 向き１ and 全て実線 and are read only when drawing.
        RadioButton向き１.Checked = True
        RadioButton全て実線.Checked = True

    End Sub

    ''' <summary>
    ''' Binds the designer controls into the arrays so that list refresh and the enable helpers can
    ''' loop over them; this must run before the first 要素表示リスト更新 or 要素ボタン設定.
    ''' </summary>
    Private Sub MakeControl()
        名称textBoxs(0) = TextBox名称01
        名称textBoxs(1) = TextBox名称02
        名称textBoxs(2) = TextBox名称03
        名称textBoxs(3) = TextBox名称04
        名称textBoxs(4) = TextBox名称05
        名称textBoxs(5) = TextBox名称06
        名称textBoxs(6) = TextBox名称07
        名称textBoxs(7) = TextBox名称08
        名称textBoxs(8) = TextBox名称09
        名称textBoxs(9) = TextBox名称10
        名称textBoxs(10) = TextBox名称11
        名称textBoxs(11) = TextBox名称12
        名称textBoxs(12) = TextBox名称13
        名称textBoxs(13) = TextBox名称14
        名称textBoxs(14) = TextBox名称15

        厚さtextBoxs(0) = TextBox厚さ01
        厚さtextBoxs(1) = TextBox厚さ02
        厚さtextBoxs(2) = TextBox厚さ03
        厚さtextBoxs(3) = TextBox厚さ04
        厚さtextBoxs(4) = TextBox厚さ05
        厚さtextBoxs(5) = TextBox厚さ06
        厚さtextBoxs(6) = TextBox厚さ07
        厚さtextBoxs(7) = TextBox厚さ08
        厚さtextBoxs(8) = TextBox厚さ09
        厚さtextBoxs(9) = TextBox厚さ10
        厚さtextBoxs(10) = TextBox厚さ11
        厚さtextBoxs(11) = TextBox厚さ12
        厚さtextBoxs(12) = TextBox厚さ13
        厚さtextBoxs(13) = TextBox厚さ14
        厚さtextBoxs(14) = TextBox厚さ15

        要素オスbuttons(0) = Button六角ボルト
        要素オスbuttons(1) = Button六角穴付ボルト
        要素オスbuttons(2) = Buttonなべ小ねじ
        要素オスbuttons(3) = Buttonサラ小ねじ

        要素穴buttons(0) = Buttonキリ穴貫通
        要素穴buttons(1) = Buttonネジ穴貫通
        要素穴buttons(2) = Buttonネジ止まり穴
        要素穴buttons(3) = Button座グリ穴

        要素WSbuttons(0) = Buttonばね座金
        要素WSbuttons(1) = Button平座金並
        要素WSbuttons(2) = Button平座金小

        要素Nutbuttons(0) = Buttonナット並
        要素Nutbuttons(1) = Button低ナット
    End Sub

    ''' <summary>
    ''' Refreshes the thread settings in parameter first, so they are current when the bolt element
    ''' is created. The male-part buttons are enabled only while the list is empty, because 要素ボタン設定
    ''' disables them otherwise, so a bolt or screw is always the first element and always replaces
    ''' 基準要素.
    ''' </summary>
    Private Sub Button六角ボルト_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button六角ボルト.Click
        Dim bolt As BoltJA

        条件更新()
        ' A temporary BoltJA, set up by setInitializeLength, supplies the default size name; only
        ' sizeName is passed on.
        bolt = New BoltJA()
        bolt.setInitializeLength()
        基準要素 = screwSetData.addBoltJA(bolt.sizeName)
        ' When the add returns Nothing, the size combo keeps its current items.
        If (基準要素 IsNot Nothing) Then
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Same flow as the hex bolt; only the ScrewSet add method differs.
    ''' </summary>
    Private Sub Button六角穴付ボルト_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button六角穴付ボルト.Click
        Dim bolt As BoltJA

        条件更新()
        bolt = New BoltJA()
        bolt.setInitializeLength()
        基準要素 = screwSetData.addBoltSocket(bolt.sizeName)
        If (基準要素 IsNot Nothing) Then
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Same flow with a PotSmallScrew supplying the default size name.
    ''' </summary>
    Private Sub Buttonなべ小ねじ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonなべ小ねじ.Click
        Dim smallScrew As PotSmallScrew

        条件更新()
        smallScrew = New PotSmallScrew()
        smallScrew.setInitializeLength()
        基準要素 = screwSetData.addPotSmallScrew(smallScrew.sizeName)
        If (基準要素 IsNot Nothing) Then
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Same flow with a DishSmallScrew; 要素ボタン設定側面 and 上面 treat this type specially.
    ''' </summary>
    Private Sub Buttonサラ小ねじ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonサラ小ねじ.Click
        Dim smallScrew As DishSmallScrew

        条件更新()
        smallScrew = New DishSmallScrew()
        smallScrew.setInitializeLength()
        基準要素 = screwSetData.addDishSmallScrew(smallScrew.sizeName)
        If (基準要素 IsNot Nothing) Then
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Passes the current reference, which may be Nothing. The new nut becomes the reference and
    ''' fills the sizes only when no reference exists yet; after a bolt, the bolt stays the
    ''' reference.
    ''' </summary>
    Private Sub Buttonナット並_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonナット並.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addNutJA1(基準要素)
        If (基準要素 Is Nothing) Then
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Same as the regular nut, using addNutJA3.
    ''' </summary>
    Private Sub Button低ナット_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button低ナット.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addNutJA3(基準要素)
        If (基準要素 Is Nothing) Then
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Washer buttons follow the same rule: the new element becomes the reference only in an empty
    ''' stack.
    ''' </summary>
    Private Sub Buttonばね座金_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonばね座金.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addSpringWasher2(基準要素)
        If (基準要素 Is Nothing) Then
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    Private Sub Button平座金並_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button平座金並.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addPlainWasherNormalA(基準要素)
        If (基準要素 Is Nothing) Then
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    Private Sub Button平座金小_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button平座金小.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addPlainWasherSmallA(基準要素)
        If (基準要素 Is Nothing) Then
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Hole elements also receive 板厚, the distance between the picked points.
    ''' </summary>
    Private Sub Buttonキリ穴貫通_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキリ穴貫通.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addHoleThrough(基準要素, Me.板厚)
        If (基準要素 Is Nothing) Then
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    Private Sub Buttonネジ穴貫通_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonネジ穴貫通.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addBoltTap(基準要素, Me.板厚)
        If (基準要素 Is Nothing) Then
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' When a blind tapped hole starts the stack in side view, and parameter.タップ穴止め注意表示 is set,
    ''' FormTapInfo is shown modally before the size combo is filled.
    ''' </summary>
    Private Sub Buttonネジ止まり穴_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonネジ止まり穴.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addBoltTapBlind(基準要素, Me.板厚)
        If (基準要素 Is Nothing) Then
            'ここでタップ穴の注意表示
            If (RadioButton側面.Checked = True And parameter.タップ穴止め注意表示) Then
                Dim fbti As New FormTapInfo
                fbti.ShowDialog()
            End If
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Same pattern as the other holes, using addCounterBore.
    ''' </summary>
    Private Sub Button座グリ穴_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button座グリ穴.Click
        Dim 追加要素 As Screw
        追加要素 = screwSetData.addCounterBore(基準要素, Me.板厚)
        If (基準要素 Is Nothing) Then
            基準要素 = 追加要素
            SetComboBoxSize(基準要素)
        End If
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Replaces all combo items with screwItem.sizeList, so any previous selection is lost.
    ''' </summary>
    Private Sub SetComboBoxSize(ByVal screwItem As Screw)
        Dim size As String
        ComboBoxSize.Items.Clear()
        For Each size In screwItem.sizeList
            ComboBoxSize.Items.Add(size)
        Next
        ' sizeList must have at least one entry or this throws. Setting the index raises
        ' ComboBoxSize_SelectedIndexChanged, which applies the size through changeSize.
        ComboBoxSize.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Drawing sequence: SetParameter first, so hole grade and counterbore depth are in parameter
    ''' before ScrewSet draws. Because save and Close sit in Finally, an early Return, an exception
    ''' or success all end with the form saved and closed.
    ''' </summary>
    Private Sub Button作図実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button作図実行.Click
        Dim 六角向き As Enum六角向き
        Dim 基準 As Screw
        Dim ザグリ穴 As CounterBore
        Try
            Me.Cursor = Cursors.WaitCursor

            SetParameter()
            If (RadioButton側面.Checked = True) Then
                基準 = screwSetData.screwList.First
                If (TypeOf 基準 Is CounterBore) Then
                    ザグリ穴 = 基準
                    ' If checkZaguriFukasa returns False, nothing is drawn, and Finally still
                    ' saves and closes.
                    If (ザグリ穴.checkZaguriFukasa() = False) Then
                        Return
                    End If
                End If
                If (RadioButton向き１.Checked = True) Then
                    六角向き = Enum六角向き.向き１
                Else
                    六角向き = Enum六角向き.向き２
                End If
                ' The line type goes into the shared 線種構成 rather than being passed as an argument,
                ' so it must be set before 作図実行.
                If (RadioButton全て実線.Checked = True) Then
                    線種構成 = Enum線種構成.全て実線
                Else
                    線種構成 = Enum線種構成.板部点線
                End If

                ' Only the side view takes the hex direction; both views take the start point and
                ' the tilt.
                screwSetData.作図実行(psx, psy, 傾き, 六角向き)
            Else
                screwSetData.作図実行上面(psx, psy, 傾き)
            End If
        Catch ex As Exception
            MessageBox.Show("作図処理に失敗しました。" & System.Environment.NewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            ' save runs in both the drawing path and the cancel path.
            save()
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the hole grade and counterbore depth radio choices back into parameter, the reverse
    ''' of SetupForm for these two settings.
    ''' </summary>
    Private Sub SetParameter()
        If (RadioButton穴１級.Checked = True) Then
            parameter.ボルト穴等級 = Enumボルト穴等級.等級１
        ElseIf (RadioButton穴２級.Checked = True) Then
            parameter.ボルト穴等級 = Enumボルト穴等級.等級２
        Else
            parameter.ボルト穴等級 = Enumボルト穴等級.等級３
        End If
        If (RadioButton座グリ浅い.Checked = True) Then
            parameter.座グリ穴深さ = Enum座グリ穴深さ.浅い
        Else
            parameter.座グリ穴深さ = Enum座グリ穴深さ.深い
        End If
    End Sub

    ''' <summary>
    ''' Returns Atan2(y2−y1, x2−x1), in the range −π to π; for example (0,0) to (0,10) gives π/2 and
    ''' (0,0) to (−5,0) gives π.
    ''' </summary>
    Private Function getRadian(ByVal x1 As Double, _
                               ByVal y1 As Double, _
                               ByVal x2 As Double, _
                               ByVal y2 As Double) As Double
        Dim b As Double
        Dim c As Double
        Dim answer As Double

        b = x2 - x1
        c = y2 - y1
        answer = Math.Atan2(c, b)

        Return answer
    End Function


    ''' <summary>
    ''' Saves the index before the user picks a new one, so a rejected size can be put back.
    ''' </summary>
    Private Sub ComboBoxSize_Enter(sender As Object, e As EventArgs) Handles ComboBoxSize.Enter
        keepSizeIndex = ComboBoxSize.SelectedIndex
    End Sub
    ''' <summary>
    ''' changeSize returns False and fills 検索結果 with the elements that have no such size; on success
    ''' the rows and results are refreshed. Filling the combo in SetComboBoxSize also runs this
    ''' handler.
    ''' </summary>
    Private Sub ComboBoxSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxSize.SelectedIndexChanged
        Dim 検索結果 As String = ""
        Dim chR As Boolean
        chR = screwSetData.changeSize(ComboBoxSize.Text, 検索結果)
        If (chR = True) Then
            要素表示リスト更新()
        Else
            MessageBox.Show("以下の要素にサイズの設定がありません。" & _
                            System.Environment.NewLine & _
                            検索結果, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Putting back the index saved on Enter raises SelectedIndexChanged again, which
            ' re-applies the previous size.
            ComboBoxSize.SelectedIndex = keepSizeIndex
        End If

    End Sub

    ''' <summary>
    ''' After the delete, the refresh clears 基準要素 and the combo if the list is now empty.
    ''' </summary>
    Private Sub Button項目削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button項目削除.Click
        screwSetData.delete()
        要素表示リスト更新()
    End Sub

    ''' <summary>
    ''' Button2 (No) is the default, so pressing Enter does not wipe the list.
    ''' </summary>
    Private Sub Button全削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button全削除.Click
        Dim r As System.Windows.Forms.DialogResult = _
            System.Windows.Forms.MessageBox.Show( _
                "構成要素を全て削除してもよろしいですか？", _
                "確認", _
                System.Windows.Forms.MessageBoxButtons.YesNo, _
                System.Windows.Forms.MessageBoxIcon.Exclamation, _
                MessageBoxDefaultButton.Button2)
        If (r = System.Windows.Forms.DialogResult.Yes) Then
            screwSetData.allDelete()
            要素表示リスト更新()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the rows in screwList order after blanking all 15, and notes whether any element is
    ''' a MaleThread. The results are shown only in side view with a male thread present. An empty
    ''' list disables the action buttons, clears the combo and resets 基準要素, so the next part added
    ''' becomes the reference. 要素ボタン設定 runs last so that the enabling follows the new list.
    ''' </summary>
    Private Sub 要素表示リスト更新()
        Dim オネジ有り As Boolean = False
        Dim count As Integer = 0
        Dim 厚み As Double
        Dim 名称tbx As System.Windows.Forms.TextBox
        Dim 厚tbx As System.Windows.Forms.TextBox

        For Each 名称tbx In 名称textBoxs
            名称tbx.Text = ""
        Next
        For Each 厚tbx In 厚さtextBoxs
            厚tbx.Text = ""
        Next

        count = 0
        For Each 要素 As Screw In screwSetData.screwList
            If (TypeOf (要素) Is MaleThread) Then
                オネジ有り = True
            End If

            名称textBoxs(count).Text = 要素.getScrewName()
            厚み = 要素.getThickness()
            厚さtextBoxs(count).Text = 厚み.ToString("0.####")
            count += 1

        Next

        ' totalThickness is formatted the same way as each row.
        TextBox厚さ合計.Text = screwSetData.totalThickness.ToString("0.####")
        If (0 < screwSetData.screwList.Count) Then
            Button項目削除.Enabled = True
            Button全削除.Enabled = True
            Button作図実行.Enabled = True
            ' Here Button作図実行 has just been enabled; 検討結果表示 may disable it again for a blind hole
            ' that is too shallow, and that later setting wins.
            If (オネジ有り = True And RadioButton側面.Checked = True) Then

                検討結果表示()
            Else
                検討結果クリア()
            End If
        Else
            Button項目削除.Enabled = False
            Button全削除.Enabled = False
            Button作図実行.Enabled = False
            検討結果クリア()
            ComboBoxSize.Items.Clear()
            基準要素 = Nothing
        End If
        要素ボタン設定()
    End Sub

    ''' <summary>
    ''' Fills the check results from getNejiInfo. Both optional result pairs are blanked first and
    ''' then set according to the plate type, so a pair the case does not use stays empty.
    ''' </summary>
    Private Sub 検討結果表示()
        Dim ネジ情報 As NejInformation
        ネジ情報 = screwSetData.getNejiInfo()

        TextBox結果サイズ.Text = ネジ情報.size.ToString("0.####")
        TextBox結果ピッチ.Text = ネジ情報.pich.ToString("0.####")
        ' A full-thread screw shows the text 全ネジ instead of a thread length.
        If (ネジ情報.zenNeji = True) Then
            TextBox結果ネジ部長さ.Text = "全ネジ"
        Else
            TextBox結果ネジ部長さ.Text = ネジ情報.nejibuNagasa.ToString("0.####")
        End If


        Label結果1.Text = ""
        TextBox結果1.Text = ""
        Label結果2.Text = ""
        TextBox結果2.Text = ""

        If (ネジ情報.板 = PlateType.キリ穴) Then
            ' For a clearance hole a negative margin is left blank, and the head-side margin is
            ' shown only for a part-threaded screw.
            If (0 <= ネジ情報.先側余裕シロ) Then
                Label結果1.Text = "先側余裕シロ"
                TextBox結果1.Text = ネジ情報.先側余裕シロ.ToString("0.####")
            End If
            If (ネジ情報.zenNeji = False) Then
                If (0 <= ネジ情報.頭側余裕シロ) Then
                    Label結果2.Text = "頭側余裕シロ"
                    TextBox結果2.Text = ネジ情報.頭側余裕シロ.ToString("0.####")
                End If
            End If
        Else
            If (ネジ情報.板 = PlateType.タップ穴) Then
                ' A through tapped hole shows either the tip margin or the engagement and the tap
                ' margin, depending on tap状態.
                If (ネジ情報.tap状態 = True) Then
                    Label結果1.Text = "先側余裕シロ"
                    TextBox結果1.Text = ネジ情報.先側余裕シロ.ToString("0.####")
                Else
                    Label結果1.Text = "ネジ込み量"
                    TextBox結果1.Text = ネジ情報.ネジ込み量.ToString("0.####")
                    Label結果2.Text = "ネジ穴余裕シロ"
                    TextBox結果2.Text = ネジ情報.タップ余裕シロ.ToString("0.####")
                End If
            Else
                If (ネジ情報.板 = PlateType.タップ穴止まり) Then
                    Label結果1.Text = "ネジ込み量"
                    TextBox結果1.Text = ネジ情報.ネジ込み量.ToString("0.####")
                    Label結果2.Text = "ネジ穴余裕シロ"
                    TextBox結果2.Text = ネジ情報.タップ余裕シロ.ToString("0.####")
                    ' A negative tap margin, for example −0.5, means the nominal length reaches
                    ' the hole depth; drawing is then blocked until the stack changes.
                    If (ネジ情報.タップ余裕シロ < 0.0) Then
                        Me.Button作図実行.Enabled = False
                        MessageBox.Show("ネジ呼び長さが、ネジ穴深さ以上となります。", "作図不可", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End If
        End If

        TextBox結果呼び長さ.Text = ネジ情報.nejiNagasa.ToString("0.####")
        TextBox結果厚さ合計.Text = screwSetData.totalThickness.ToString("0.####")
    End Sub

    ''' <summary>
    ''' Clears only the result text boxes; Label結果1 and Label結果2 keep their last text.
    ''' </summary>
    Private Sub 検討結果クリア()
        TextBox結果サイズ.Text = ""
        TextBox結果ピッチ.Text = ""
        TextBox結果呼び長さ.Text = ""
        TextBox結果ネジ部長さ.Text = ""
        TextBox結果厚さ合計.Text = ""
        TextBox結果1.Text = ""
        TextBox結果2.Text = ""
    End Sub

    ''' <summary>
    ''' Changing the view only changes which parts may be added; the list itself is not rebuilt.
    ''' </summary>
    Private Sub RadioButton作図向き_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton側面.Click, RadioButton上面.Click
        要素ボタン設定()
    End Sub
    ''' <summary>
    ''' With an empty stack every part button is on and the view can be changed; the top view then
    ''' disables blind tapped holes and the hex and length groups. Once the stack has items the view
    ''' is locked, and the per-view rules decide what is enabled.
    ''' </summary>
    Private Sub 要素ボタン設定()
        If (screwSetData.screwList.Count <= 0) Then
            要素オスボタン全設定(True)
            要素穴ボタン全設定(True)
            要素WSボタン全設定(True)
            要素Nutボタン全設定(True)
            GroupBox作図向き.Enabled = True
            GroupBoxボルト穴径等級.Enabled = False
            GroupBox下穴深さ.Enabled = False
            GroupBox座グリ深さ.Enabled = False
            GroupBoxネジ長さ調整.Enabled = False
            If (RadioButton上面.Checked) Then
                Buttonネジ止まり穴.Enabled = False
                GroupBox六角向き.Enabled = False
                GroupBoxネジ長さ算出.Enabled = False
            Else
                GroupBox六角向き.Enabled = True
                GroupBoxネジ長さ算出.Enabled = True
            End If
        Else
            GroupBox作図向き.Enabled = False
            If (RadioButton側面.Checked) Then
                Call 要素ボタン設定側面()
            Else
                Call 要素ボタン設定上面()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Side-view rules, keyed on the first element, held here in a local that hides the field. With
    ''' a male thread first, washers and nuts are enabled by size support, all holes but the
    ''' counterbore are enabled, and length adjustment is allowed. Otherwise every part button is
    ''' off, only the option group matching the hole or nut type is enabled, and the method returns
    ''' before the loops.
    ''' </summary>
    Private Sub 要素ボタン設定側面()
        Dim ネジ込み部分 As Screw
        Dim サラ小ねじ As DishSmallScrew
        Dim 基準要素 As Screw

        基準要素 = screwSetData.screwList.First
        要素オスボタン全設定(False)
        If (TypeOf (基準要素) Is MaleThread) Then
            ' Each check uses a fresh instance to ask whether that part type offers the size shown
            ' in ComboBoxSize.
            Me.Buttonばね座金.Enabled = (New SpringWasher2()).checkSize(ComboBoxSize.Text)
            Me.Button平座金並.Enabled = (New PlainWasherNormalA()).checkSize(ComboBoxSize.Text)
            Me.Button平座金小.Enabled = (New PlainWasherSmallA()).checkSize(ComboBoxSize.Text)
            Me.Buttonナット並.Enabled = (New NutJA1()).checkSize(ComboBoxSize.Text)
            Me.Button低ナット.Enabled = (New NutJA3()).checkSize(ComboBoxSize.Text)
            要素穴ボタン全設定(True)
            Button座グリ穴.Enabled = False
            GroupBoxボルト穴径等級.Enabled = False
            GroupBox下穴深さ.Enabled = False
            GroupBox座グリ深さ.Enabled = False
            GroupBoxネジ長さ調整.Enabled = True
            GroupBoxネジ長さ算出.Enabled = False
        Else
            要素オスボタン全設定(False)
            要素穴ボタン全設定(False)
            要素WSボタン全設定(False)
            要素Nutボタン全設定(False)
            GroupBoxネジ長さ算出.Enabled = False
            If (TypeOf (基準要素) Is NutJA1 Or _
                TypeOf (基準要素) Is NutJA3) Then
                GroupBox六角向き.Enabled = True
            Else
                GroupBox六角向き.Enabled = False
            End If
            GroupBoxボルト穴径等級.Enabled = False
            GroupBox下穴深さ.Enabled = False
            GroupBox座グリ深さ.Enabled = False
            If (TypeOf (基準要素) Is HoleThrough) Then
                GroupBoxボルト穴径等級.Enabled = True
            End If
            If (TypeOf (基準要素) Is BoltTapBlind) Then
                GroupBox下穴深さ.Enabled = True
            End If
            If (TypeOf (基準要素) Is CounterBore) Then
                GroupBoxボルト穴径等級.Enabled = True
                GroupBox座グリ深さ.Enabled = True
                Return
            End If
            Return
        End If
        ' Once any Plate element is in the list, no further hole can be added.
        For Each ネジ込み部分 In screwSetData.screwList
            If (TypeOf (ネジ込み部分) Is Plate) Then
                要素穴ボタン全設定(False)
                Exit For
            End If
        Next
        サラ小ねじ = TryCast(screwSetData.screwList.First, DishSmallScrew)
        ' TryCast gives Nothing for other types and TypeOf Nothing is False, so this holds only
        ' when the first element is a DishSmallScrew; such a screw accepts washers or nuts only
        ' after a Plate is present.
        If (TypeOf (サラ小ねじ) Is DishSmallScrew) Then
            要素WSボタン全設定(False)
            要素Nutボタン全設定(False)
            For Each ネジ込み部分 In screwSetData.screwList
                If (TypeOf (ネジ込み部分) Is Plate) Then
                    要素WSボタン全設定(True)
                    要素Nutボタン全設定(True)
                    Exit For
                End If
            Next
        End If

        ' Any blind tapped hole in the stack turns off washers and nuts, whatever was enabled
        ' above.
        For Each ネジ込み部分 In screwSetData.screwList
            If (TypeOf (ネジ込み部分) Is BoltTapBlind) Then
                要素WSボタン全設定(False)
                要素Nutボタン全設定(False)
                Return
            End If
        Next

    End Sub

    ''' <summary>
    ''' Top-view rules: with a male thread, or a Neji-featured internal thread first, only washers
    ''' can be added, each gated by size support. Any other first element turns every part button
    ''' off and enables only the hole-grade group for clearance or counterbore holes.
    ''' </summary>
    Private Sub 要素ボタン設定上面()
        Dim ネジ込み部分 As Screw
        Dim 基準要素 As Screw

        基準要素 = screwSetData.screwList.First
        要素オスボタン全設定(False)
        If (TypeOf (基準要素) Is MaleThread Or _
            (TypeOf (基準要素) Is InternalThread And _
             基準要素.screwFeature = ScrewFeature.Neji)) Then
            要素穴ボタン全設定(False)
            要素Nutボタン全設定(False)
            要素穴ボタン全設定(False)
            Me.Buttonばね座金.Enabled = (New SpringWasher2()).checkSize(ComboBoxSize.Text)
            Me.Button平座金並.Enabled = (New PlainWasherNormalA()).checkSize(ComboBoxSize.Text)
            Me.Button平座金小.Enabled = (New PlainWasherSmallA()).checkSize(ComboBoxSize.Text)
            GroupBoxボルト穴径等級.Enabled = False
            GroupBox下穴深さ.Enabled = False
            GroupBox座グリ深さ.Enabled = False
        Else
            要素オスボタン全設定(False)
            要素穴ボタン全設定(False)
            要素WSボタン全設定(False)
            要素Nutボタン全設定(False)
            GroupBoxボルト穴径等級.Enabled = False
            GroupBox下穴深さ.Enabled = False
            GroupBox座グリ深さ.Enabled = False
            If (TypeOf (基準要素) Is HoleThrough) Then
                GroupBoxボルト穴径等級.Enabled = True
            End If
            If (TypeOf (基準要素) Is CounterBore) Then
                GroupBoxボルト穴径等級.Enabled = True
                Return
            End If
            Return
        End If
        For Each ネジ込み部分 In screwSetData.screwList
            If (TypeOf (ネジ込み部分) Is Plate) Then
                要素穴ボタン全設定(False)
                Exit For
            End If
        Next
        ' A dish screw first in top view allows no washers or nuts.
        If (TypeOf (基準要素) Is DishSmallScrew) Then
            要素WSボタン全設定(False)
            要素Nutボタン全設定(False)
        End If
    End Sub
    ''' <summary>
    ''' The four 全設定 helpers set Enabled on every filled slot of their array and skip the empty
    ''' spare slot.
    ''' </summary>
    Private Sub 要素オスボタン全設定(ByVal ena As Boolean)
        Dim ボタン As System.Windows.Forms.Button
        For Each ボタン In 要素オスbuttons
            If (ボタン IsNot Nothing) Then
                ボタン.Enabled = ena
            End If
        Next
    End Sub
    Private Sub 要素穴ボタン全設定(ByVal ena As Boolean)
        Dim ボタン As System.Windows.Forms.Button
        For Each ボタン In 要素穴buttons
            If (ボタン IsNot Nothing) Then
                ボタン.Enabled = ena
            End If
        Next
    End Sub
    Private Sub 要素WSボタン全設定(ByVal ena As Boolean)
        Dim ボタン As System.Windows.Forms.Button
        For Each ボタン In 要素WSbuttons
            If (ボタン IsNot Nothing) Then
                ボタン.Enabled = ena
            End If
        Next
    End Sub
    Private Sub 要素Nutボタン全設定(ByVal ena As Boolean)
        Dim ボタン As System.Windows.Forms.Button
        For Each ボタン In 要素Nutbuttons
            If (ボタン IsNot Nothing) Then
                ボタン.Enabled = ena
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies the incomplete-thread checkbox and pitch text into parameter; Double.Parse throws on
    ''' text that is not a number, which Validating guards against by restoring the earlier text.
    ''' </summary>
    Private Sub 条件更新()
        parameter.不完全ネジ部考慮 = CheckBox不完全ネジ部考慮.Checked
        parameter.不完全ネジ部ピッチ数 = Double.Parse(TextBoxピッチ数.Text)
    End Sub

    ''' <summary>
    ''' Shared by both pitch boxes, so beforeString always holds the text of the box being edited.
    ''' </summary>
    Private Sub TextBoxピッチ数_Enter(sender As Object, e As EventArgs) Handles TextBox下穴ピッチ数.Enter, TextBoxピッチ数.Enter
        Dim tbx As System.Windows.Forms.TextBox = sender
        beforeString = tbx.Text
    End Sub

    ''' <summary>
    ''' Accepts numbers from 0 to 10 inclusive: "12" or "abc" brings up a warning, restores the
    ''' earlier text and cancels, which keeps focus in the box. A valid value is written straight
    ''' into parameter.
    ''' </summary>
    Private Sub TextBoxピッチ数_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox下穴ピッチ数.Validating, _
                                                                                                                 TextBoxピッチ数.Validating
        Dim v As Double
        Dim errF As Boolean = False
        Dim tbx As System.Windows.Forms.TextBox = sender

        If (Double.TryParse(tbx.Text, v) = False) Then
            MessageBox.Show("数値化できない文字が入力されています。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            errF = True
        ElseIf (v < 0.0 Or 10.0 < v) Then
            MessageBox.Show("０以上、１０以下の値を入力してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            errF = True
        End If
        If (errF = True) Then
            tbx.Text = beforeString
            e.Cancel = True
        Else
            ' The control name decides which parameter field receives the value.
            If (tbx.Name = "TextBoxピッチ数") Then
                parameter.不完全ネジ部ピッチ数 = v
            Else
                parameter.下穴深さピッチ数 = v
            End If
        End If

    End Sub

    Private Sub Button短く_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button短く.Click
        Dim b As Boolean

        ' nejiChangeShort2 returns False when the length cannot be shortened further; the rows and
        ' results change only on success.
        b = screwSetData.nejiChangeShort2()
        If (b = True) Then
            要素表示リスト更新()
        Else
            MessageBox.Show("これ以上短くできません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Button長く_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button長く.Click
        Dim b As Boolean

        ' nejiChangeLong likewise returns False at the upper limit.
        b = screwSetData.nejiChangeLong()
        If (b = True) Then
            要素表示リスト更新()
        Else
            MessageBox.Show("これ以上長くできません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Cancel also saves before closing, the same as after drawing.
    ''' </summary>
    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        save()
        Close()
    End Sub

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click
        ' The settings dialog is modal, so this form waits until it closes.
        Dim fs As New FormSetting()
        fs.ShowDialog()
    End Sub

    Private Sub TextBox下穴ピッチ数_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Updates the flag and rebuilds the rows so that the check results use the new setting.
    ''' </summary>
    Private Sub CheckBox不完全ネジ部考慮_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        parameter.不完全ネジ部考慮 = CheckBox不完全ネジ部考慮.Checked
        要素表示リスト更新()
    End Sub
End Class
