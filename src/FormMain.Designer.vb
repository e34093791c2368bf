<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox側面作図結果 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxネジ長さ調整 = New System.Windows.Forms.GroupBox()
        Me.Button長く = New System.Windows.Forms.Button()
        Me.Button短く = New System.Windows.Forms.Button()
        Me.TextBox結果2 = New System.Windows.Forms.TextBox()
        Me.TextBox結果1 = New System.Windows.Forms.TextBox()
        Me.TextBox結果厚さ合計 = New System.Windows.Forms.TextBox()
        Me.TextBox結果ネジ部長さ = New System.Windows.Forms.TextBox()
        Me.TextBox結果呼び長さ = New System.Windows.Forms.TextBox()
        Me.TextBox結果ピッチ = New System.Windows.Forms.TextBox()
        Me.TextBox結果サイズ = New System.Windows.Forms.TextBox()
        Me.Label結果2 = New System.Windows.Forms.Label()
        Me.Label結果1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button全削除 = New System.Windows.Forms.Button()
        Me.Button項目削除 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox厚さ合計 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ15 = New System.Windows.Forms.TextBox()
        Me.TextBox名称15 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ14 = New System.Windows.Forms.TextBox()
        Me.TextBox名称14 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ13 = New System.Windows.Forms.TextBox()
        Me.TextBox名称13 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ12 = New System.Windows.Forms.TextBox()
        Me.TextBox名称12 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ11 = New System.Windows.Forms.TextBox()
        Me.TextBox名称11 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ10 = New System.Windows.Forms.TextBox()
        Me.TextBox名称10 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ09 = New System.Windows.Forms.TextBox()
        Me.TextBox名称09 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ08 = New System.Windows.Forms.TextBox()
        Me.TextBox名称08 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ07 = New System.Windows.Forms.TextBox()
        Me.TextBox名称07 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ06 = New System.Windows.Forms.TextBox()
        Me.TextBox名称06 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ05 = New System.Windows.Forms.TextBox()
        Me.TextBox名称05 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ04 = New System.Windows.Forms.TextBox()
        Me.TextBox名称04 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ03 = New System.Windows.Forms.TextBox()
        Me.TextBox名称03 = New System.Windows.Forms.TextBox()
        Me.TextBox厚さ02 = New System.Windows.Forms.TextBox()
        Me.TextBox名称02 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox厚さ01 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox名称01 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxネジ長さ算出 = New System.Windows.Forms.GroupBox()
        Me.CheckBox不完全ネジ部考慮 = New System.Windows.Forms.CheckBox()
        Me.TextBoxピッチ数 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox六角向き = New System.Windows.Forms.GroupBox()
        Me.RadioButton向き２ = New System.Windows.Forms.RadioButton()
        Me.RadioButton向き１ = New System.Windows.Forms.RadioButton()
        Me.Buttonサラ小ねじ = New System.Windows.Forms.Button()
        Me.Buttonなべ小ねじ = New System.Windows.Forms.Button()
        Me.Button六角穴付ボルト = New System.Windows.Forms.Button()
        Me.Button六角ボルト = New System.Windows.Forms.Button()
        Me.ComboBoxSize = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox下穴深さ = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox下穴ピッチ数 = New System.Windows.Forms.TextBox()
        Me.GroupBox座グリ深さ = New System.Windows.Forms.GroupBox()
        Me.RadioButton座グリ深い = New System.Windows.Forms.RadioButton()
        Me.RadioButton座グリ浅い = New System.Windows.Forms.RadioButton()
        Me.GroupBoxボルト穴径等級 = New System.Windows.Forms.GroupBox()
        Me.RadioButton穴３級 = New System.Windows.Forms.RadioButton()
        Me.RadioButton穴２級 = New System.Windows.Forms.RadioButton()
        Me.RadioButton穴１級 = New System.Windows.Forms.RadioButton()
        Me.Button座グリ穴 = New System.Windows.Forms.Button()
        Me.Buttonネジ止まり穴 = New System.Windows.Forms.Button()
        Me.Buttonネジ穴貫通 = New System.Windows.Forms.Button()
        Me.Buttonキリ穴貫通 = New System.Windows.Forms.Button()
        Me.Label板厚 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button平座金小 = New System.Windows.Forms.Button()
        Me.Button平座金並 = New System.Windows.Forms.Button()
        Me.Buttonばね座金 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button低ナット = New System.Windows.Forms.Button()
        Me.Buttonナット並 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label図象名 = New System.Windows.Forms.Label()
        Me.Label図面名 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button作図実行 = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.Button設定 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.RadioButton板部点線 = New System.Windows.Forms.RadioButton()
        Me.RadioButton全て実線 = New System.Windows.Forms.RadioButton()
        Me.GroupBox作図向き = New System.Windows.Forms.GroupBox()
        Me.RadioButton側面 = New System.Windows.Forms.RadioButton()
        Me.RadioButton上面 = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.GroupBox側面作図結果.SuspendLayout()
        Me.GroupBoxネジ長さ調整.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBoxネジ長さ算出.SuspendLayout()
        Me.GroupBox六角向き.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox下穴深さ.SuspendLayout()
        Me.GroupBox座グリ深さ.SuspendLayout()
        Me.GroupBoxボルト穴径等級.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox作図向き.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(451, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(238, 76)
        Me.TextBox1.TabIndex = 0
        '
        'GroupBox側面作図結果
        '
        Me.GroupBox側面作図結果.Controls.Add(Me.GroupBoxネジ長さ調整)
        Me.GroupBox側面作図結果.Controls.Add(Me.TextBox結果2)
        Me.GroupBox側面作図結果.Controls.Add(Me.TextBox結果1)
        Me.GroupBox側面作図結果.Controls.Add(Me.TextBox結果厚さ合計)
        Me.GroupBox側面作図結果.Controls.Add(Me.TextBox結果ネジ部長さ)
        Me.GroupBox側面作図結果.Controls.Add(Me.TextBox結果呼び長さ)
        Me.GroupBox側面作図結果.Controls.Add(Me.TextBox結果ピッチ)
        Me.GroupBox側面作図結果.Controls.Add(Me.TextBox結果サイズ)
        Me.GroupBox側面作図結果.Controls.Add(Me.Label結果2)
        Me.GroupBox側面作図結果.Controls.Add(Me.Label結果1)
        Me.GroupBox側面作図結果.Controls.Add(Me.Label5)
        Me.GroupBox側面作図結果.Controls.Add(Me.Label4)
        Me.GroupBox側面作図結果.Controls.Add(Me.Label3)
        Me.GroupBox側面作図結果.Controls.Add(Me.Label2)
        Me.GroupBox側面作図結果.Controls.Add(Me.Label1)
        Me.GroupBox側面作図結果.Location = New System.Drawing.Point(11, 94)
        Me.GroupBox側面作図結果.Name = "GroupBox側面作図結果"
        Me.GroupBox側面作図結果.Size = New System.Drawing.Size(158, 291)
        Me.GroupBox側面作図結果.TabIndex = 1
        Me.GroupBox側面作図結果.TabStop = False
        Me.GroupBox側面作図結果.Text = "側面作図の結果"
        '
        'GroupBoxネジ長さ調整
        '
        Me.GroupBoxネジ長さ調整.Controls.Add(Me.Button長く)
        Me.GroupBoxネジ長さ調整.Controls.Add(Me.Button短く)
        Me.GroupBoxネジ長さ調整.Location = New System.Drawing.Point(10, 201)
        Me.GroupBoxネジ長さ調整.Name = "GroupBoxネジ長さ調整"
        Me.GroupBoxネジ長さ調整.Size = New System.Drawing.Size(140, 84)
        Me.GroupBoxネジ長さ調整.TabIndex = 16
        Me.GroupBoxネジ長さ調整.TabStop = False
        Me.GroupBoxネジ長さ調整.Text = "ネジ長さ調整"
        '
        'Button長く
        '
        Me.Button長く.Location = New System.Drawing.Point(74, 49)
        Me.Button長く.Name = "Button長く"
        Me.Button長く.Size = New System.Drawing.Size(54, 23)
        Me.Button長く.TabIndex = 1
        Me.Button長く.Text = "長く"
        Me.Button長く.UseVisualStyleBackColor = True
        '
        'Button短く
        '
        Me.Button短く.Location = New System.Drawing.Point(74, 20)
        Me.Button短く.Name = "Button短く"
        Me.Button短く.Size = New System.Drawing.Size(54, 23)
        Me.Button短く.TabIndex = 0
        Me.Button短く.Text = "短く"
        Me.Button短く.UseVisualStyleBackColor = True
        '
        'TextBox結果2
        '
        Me.TextBox結果2.Location = New System.Drawing.Point(90, 173)
        Me.TextBox結果2.Name = "TextBox結果2"
        Me.TextBox結果2.ReadOnly = True
        Me.TextBox結果2.Size = New System.Drawing.Size(46, 19)
        Me.TextBox結果2.TabIndex = 14
        Me.TextBox結果2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox結果1
        '
        Me.TextBox結果1.Location = New System.Drawing.Point(90, 151)
        Me.TextBox結果1.Name = "TextBox結果1"
        Me.TextBox結果1.ReadOnly = True
        Me.TextBox結果1.Size = New System.Drawing.Size(46, 19)
        Me.TextBox結果1.TabIndex = 13
        Me.TextBox結果1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox結果厚さ合計
        '
        Me.TextBox結果厚さ合計.Location = New System.Drawing.Point(90, 129)
        Me.TextBox結果厚さ合計.Name = "TextBox結果厚さ合計"
        Me.TextBox結果厚さ合計.ReadOnly = True
        Me.TextBox結果厚さ合計.Size = New System.Drawing.Size(46, 19)
        Me.TextBox結果厚さ合計.TabIndex = 12
        Me.TextBox結果厚さ合計.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox結果ネジ部長さ
        '
        Me.TextBox結果ネジ部長さ.Location = New System.Drawing.Point(90, 104)
        Me.TextBox結果ネジ部長さ.Name = "TextBox結果ネジ部長さ"
        Me.TextBox結果ネジ部長さ.ReadOnly = True
        Me.TextBox結果ネジ部長さ.Size = New System.Drawing.Size(46, 19)
        Me.TextBox結果ネジ部長さ.TabIndex = 11
        Me.TextBox結果ネジ部長さ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox結果呼び長さ
        '
        Me.TextBox結果呼び長さ.Location = New System.Drawing.Point(90, 79)
        Me.TextBox結果呼び長さ.Name = "TextBox結果呼び長さ"
        Me.TextBox結果呼び長さ.ReadOnly = True
        Me.TextBox結果呼び長さ.Size = New System.Drawing.Size(46, 19)
        Me.TextBox結果呼び長さ.TabIndex = 10
        Me.TextBox結果呼び長さ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox結果ピッチ
        '
        Me.TextBox結果ピッチ.Location = New System.Drawing.Point(90, 52)
        Me.TextBox結果ピッチ.Name = "TextBox結果ピッチ"
        Me.TextBox結果ピッチ.ReadOnly = True
        Me.TextBox結果ピッチ.Size = New System.Drawing.Size(46, 19)
        Me.TextBox結果ピッチ.TabIndex = 9
        Me.TextBox結果ピッチ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox結果サイズ
        '
        Me.TextBox結果サイズ.Location = New System.Drawing.Point(90, 25)
        Me.TextBox結果サイズ.Name = "TextBox結果サイズ"
        Me.TextBox結果サイズ.ReadOnly = True
        Me.TextBox結果サイズ.Size = New System.Drawing.Size(46, 19)
        Me.TextBox結果サイズ.TabIndex = 8
        Me.TextBox結果サイズ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label結果2
        '
        Me.Label結果2.AutoSize = True
        Me.Label結果2.Location = New System.Drawing.Point(14, 176)
        Me.Label結果2.Name = "Label結果2"
        Me.Label結果2.Size = New System.Drawing.Size(72, 12)
        Me.Label結果2.TabIndex = 6
        Me.Label結果2.Text = "先側余裕シロ"
        '
        'Label結果1
        '
        Me.Label結果1.AutoSize = True
        Me.Label結果1.Location = New System.Drawing.Point(14, 154)
        Me.Label結果1.Name = "Label結果1"
        Me.Label結果1.Size = New System.Drawing.Size(72, 12)
        Me.Label結果1.TabIndex = 5
        Me.Label結果1.Text = "頭側余裕シロ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "厚さ合計"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "ネジ部長さ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "呼び長さ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ピッチ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "サイズ"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button全削除)
        Me.GroupBox2.Controls.Add(Me.Button項目削除)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ合計)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ15)
        Me.GroupBox2.Controls.Add(Me.TextBox名称15)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ14)
        Me.GroupBox2.Controls.Add(Me.TextBox名称14)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ13)
        Me.GroupBox2.Controls.Add(Me.TextBox名称13)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ12)
        Me.GroupBox2.Controls.Add(Me.TextBox名称12)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ11)
        Me.GroupBox2.Controls.Add(Me.TextBox名称11)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ10)
        Me.GroupBox2.Controls.Add(Me.TextBox名称10)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ09)
        Me.GroupBox2.Controls.Add(Me.TextBox名称09)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ08)
        Me.GroupBox2.Controls.Add(Me.TextBox名称08)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ07)
        Me.GroupBox2.Controls.Add(Me.TextBox名称07)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ06)
        Me.GroupBox2.Controls.Add(Me.TextBox名称06)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ05)
        Me.GroupBox2.Controls.Add(Me.TextBox名称05)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ04)
        Me.GroupBox2.Controls.Add(Me.TextBox名称04)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ03)
        Me.GroupBox2.Controls.Add(Me.TextBox名称03)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ02)
        Me.GroupBox2.Controls.Add(Me.TextBox名称02)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TextBox厚さ01)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextBox名称01)
        Me.GroupBox2.Location = New System.Drawing.Point(177, 94)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(265, 449)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ネジ組み合わせ構成"
        '
        'Button全削除
        '
        Me.Button全削除.Location = New System.Drawing.Point(90, 411)
        Me.Button全削除.Name = "Button全削除"
        Me.Button全削除.Size = New System.Drawing.Size(69, 28)
        Me.Button全削除.TabIndex = 46
        Me.Button全削除.Text = "全削除"
        Me.Button全削除.UseVisualStyleBackColor = True
        '
        'Button項目削除
        '
        Me.Button項目削除.Location = New System.Drawing.Point(17, 411)
        Me.Button項目削除.Name = "Button項目削除"
        Me.Button項目削除.Size = New System.Drawing.Size(69, 28)
        Me.Button項目削除.TabIndex = 45
        Me.Button項目削除.Text = "項目削除"
        Me.Button項目削除.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(164, 415)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 12)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "厚さ合計"
        '
        'TextBox厚さ合計
        '
        Me.TextBox厚さ合計.Location = New System.Drawing.Point(211, 411)
        Me.TextBox厚さ合計.Name = "TextBox厚さ合計"
        Me.TextBox厚さ合計.ReadOnly = True
        Me.TextBox厚さ合計.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ合計.TabIndex = 43
        Me.TextBox厚さ合計.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox厚さ15
        '
        Me.TextBox厚さ15.Location = New System.Drawing.Point(211, 386)
        Me.TextBox厚さ15.Name = "TextBox厚さ15"
        Me.TextBox厚さ15.ReadOnly = True
        Me.TextBox厚さ15.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ15.TabIndex = 42
        Me.TextBox厚さ15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称15
        '
        Me.TextBox名称15.Location = New System.Drawing.Point(17, 386)
        Me.TextBox名称15.Name = "TextBox名称15"
        Me.TextBox名称15.ReadOnly = True
        Me.TextBox名称15.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称15.TabIndex = 41
        '
        'TextBox厚さ14
        '
        Me.TextBox厚さ14.Location = New System.Drawing.Point(211, 361)
        Me.TextBox厚さ14.Name = "TextBox厚さ14"
        Me.TextBox厚さ14.ReadOnly = True
        Me.TextBox厚さ14.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ14.TabIndex = 40
        Me.TextBox厚さ14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称14
        '
        Me.TextBox名称14.Location = New System.Drawing.Point(17, 361)
        Me.TextBox名称14.Name = "TextBox名称14"
        Me.TextBox名称14.ReadOnly = True
        Me.TextBox名称14.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称14.TabIndex = 39
        '
        'TextBox厚さ13
        '
        Me.TextBox厚さ13.Location = New System.Drawing.Point(211, 337)
        Me.TextBox厚さ13.Name = "TextBox厚さ13"
        Me.TextBox厚さ13.ReadOnly = True
        Me.TextBox厚さ13.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ13.TabIndex = 38
        Me.TextBox厚さ13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称13
        '
        Me.TextBox名称13.Location = New System.Drawing.Point(17, 337)
        Me.TextBox名称13.Name = "TextBox名称13"
        Me.TextBox名称13.ReadOnly = True
        Me.TextBox名称13.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称13.TabIndex = 37
        '
        'TextBox厚さ12
        '
        Me.TextBox厚さ12.Location = New System.Drawing.Point(211, 312)
        Me.TextBox厚さ12.Name = "TextBox厚さ12"
        Me.TextBox厚さ12.ReadOnly = True
        Me.TextBox厚さ12.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ12.TabIndex = 36
        Me.TextBox厚さ12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称12
        '
        Me.TextBox名称12.Location = New System.Drawing.Point(17, 312)
        Me.TextBox名称12.Name = "TextBox名称12"
        Me.TextBox名称12.ReadOnly = True
        Me.TextBox名称12.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称12.TabIndex = 35
        '
        'TextBox厚さ11
        '
        Me.TextBox厚さ11.Location = New System.Drawing.Point(211, 287)
        Me.TextBox厚さ11.Name = "TextBox厚さ11"
        Me.TextBox厚さ11.ReadOnly = True
        Me.TextBox厚さ11.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ11.TabIndex = 34
        Me.TextBox厚さ11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称11
        '
        Me.TextBox名称11.Location = New System.Drawing.Point(17, 287)
        Me.TextBox名称11.Name = "TextBox名称11"
        Me.TextBox名称11.ReadOnly = True
        Me.TextBox名称11.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称11.TabIndex = 33
        '
        'TextBox厚さ10
        '
        Me.TextBox厚さ10.Location = New System.Drawing.Point(211, 262)
        Me.TextBox厚さ10.Name = "TextBox厚さ10"
        Me.TextBox厚さ10.ReadOnly = True
        Me.TextBox厚さ10.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ10.TabIndex = 32
        Me.TextBox厚さ10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称10
        '
        Me.TextBox名称10.Location = New System.Drawing.Point(17, 262)
        Me.TextBox名称10.Name = "TextBox名称10"
        Me.TextBox名称10.ReadOnly = True
        Me.TextBox名称10.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称10.TabIndex = 31
        '
        'TextBox厚さ09
        '
        Me.TextBox厚さ09.Location = New System.Drawing.Point(211, 237)
        Me.TextBox厚さ09.Name = "TextBox厚さ09"
        Me.TextBox厚さ09.ReadOnly = True
        Me.TextBox厚さ09.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ09.TabIndex = 30
        Me.TextBox厚さ09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称09
        '
        Me.TextBox名称09.Location = New System.Drawing.Point(17, 237)
        Me.TextBox名称09.Name = "TextBox名称09"
        Me.TextBox名称09.ReadOnly = True
        Me.TextBox名称09.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称09.TabIndex = 29
        '
        'TextBox厚さ08
        '
        Me.TextBox厚さ08.Location = New System.Drawing.Point(211, 213)
        Me.TextBox厚さ08.Name = "TextBox厚さ08"
        Me.TextBox厚さ08.ReadOnly = True
        Me.TextBox厚さ08.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ08.TabIndex = 28
        Me.TextBox厚さ08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称08
        '
        Me.TextBox名称08.Location = New System.Drawing.Point(17, 213)
        Me.TextBox名称08.Name = "TextBox名称08"
        Me.TextBox名称08.ReadOnly = True
        Me.TextBox名称08.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称08.TabIndex = 27
        '
        'TextBox厚さ07
        '
        Me.TextBox厚さ07.Location = New System.Drawing.Point(211, 188)
        Me.TextBox厚さ07.Name = "TextBox厚さ07"
        Me.TextBox厚さ07.ReadOnly = True
        Me.TextBox厚さ07.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ07.TabIndex = 26
        Me.TextBox厚さ07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称07
        '
        Me.TextBox名称07.Location = New System.Drawing.Point(17, 188)
        Me.TextBox名称07.Name = "TextBox名称07"
        Me.TextBox名称07.ReadOnly = True
        Me.TextBox名称07.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称07.TabIndex = 25
        '
        'TextBox厚さ06
        '
        Me.TextBox厚さ06.Location = New System.Drawing.Point(211, 163)
        Me.TextBox厚さ06.Name = "TextBox厚さ06"
        Me.TextBox厚さ06.ReadOnly = True
        Me.TextBox厚さ06.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ06.TabIndex = 23
        Me.TextBox厚さ06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称06
        '
        Me.TextBox名称06.Location = New System.Drawing.Point(17, 163)
        Me.TextBox名称06.Name = "TextBox名称06"
        Me.TextBox名称06.ReadOnly = True
        Me.TextBox名称06.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称06.TabIndex = 21
        '
        'TextBox厚さ05
        '
        Me.TextBox厚さ05.Location = New System.Drawing.Point(211, 138)
        Me.TextBox厚さ05.Name = "TextBox厚さ05"
        Me.TextBox厚さ05.ReadOnly = True
        Me.TextBox厚さ05.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ05.TabIndex = 20
        Me.TextBox厚さ05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称05
        '
        Me.TextBox名称05.Location = New System.Drawing.Point(17, 138)
        Me.TextBox名称05.Name = "TextBox名称05"
        Me.TextBox名称05.ReadOnly = True
        Me.TextBox名称05.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称05.TabIndex = 19
        '
        'TextBox厚さ04
        '
        Me.TextBox厚さ04.Location = New System.Drawing.Point(211, 113)
        Me.TextBox厚さ04.Name = "TextBox厚さ04"
        Me.TextBox厚さ04.ReadOnly = True
        Me.TextBox厚さ04.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ04.TabIndex = 18
        Me.TextBox厚さ04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称04
        '
        Me.TextBox名称04.Location = New System.Drawing.Point(17, 113)
        Me.TextBox名称04.Name = "TextBox名称04"
        Me.TextBox名称04.ReadOnly = True
        Me.TextBox名称04.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称04.TabIndex = 17
        '
        'TextBox厚さ03
        '
        Me.TextBox厚さ03.Location = New System.Drawing.Point(211, 89)
        Me.TextBox厚さ03.Name = "TextBox厚さ03"
        Me.TextBox厚さ03.ReadOnly = True
        Me.TextBox厚さ03.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ03.TabIndex = 16
        Me.TextBox厚さ03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称03
        '
        Me.TextBox名称03.Location = New System.Drawing.Point(17, 89)
        Me.TextBox名称03.Name = "TextBox名称03"
        Me.TextBox名称03.ReadOnly = True
        Me.TextBox名称03.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称03.TabIndex = 15
        '
        'TextBox厚さ02
        '
        Me.TextBox厚さ02.Location = New System.Drawing.Point(211, 64)
        Me.TextBox厚さ02.Name = "TextBox厚さ02"
        Me.TextBox厚さ02.ReadOnly = True
        Me.TextBox厚さ02.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ02.TabIndex = 14
        Me.TextBox厚さ02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox名称02
        '
        Me.TextBox名称02.Location = New System.Drawing.Point(17, 64)
        Me.TextBox名称02.Name = "TextBox名称02"
        Me.TextBox名称02.ReadOnly = True
        Me.TextBox名称02.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称02.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(214, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 12)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "厚さ"
        '
        'TextBox厚さ01
        '
        Me.TextBox厚さ01.Location = New System.Drawing.Point(211, 39)
        Me.TextBox厚さ01.Name = "TextBox厚さ01"
        Me.TextBox厚さ01.ReadOnly = True
        Me.TextBox厚さ01.Size = New System.Drawing.Size(43, 19)
        Me.TextBox厚さ01.TabIndex = 11
        Me.TextBox厚さ01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "名称"
        '
        'TextBox名称01
        '
        Me.TextBox名称01.Location = New System.Drawing.Point(17, 39)
        Me.TextBox名称01.Name = "TextBox名称01"
        Me.TextBox名称01.ReadOnly = True
        Me.TextBox名称01.Size = New System.Drawing.Size(188, 19)
        Me.TextBox名称01.TabIndex = 9
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBoxネジ長さ算出)
        Me.GroupBox3.Controls.Add(Me.GroupBox六角向き)
        Me.GroupBox3.Controls.Add(Me.Buttonサラ小ねじ)
        Me.GroupBox3.Controls.Add(Me.Buttonなべ小ねじ)
        Me.GroupBox3.Controls.Add(Me.Button六角穴付ボルト)
        Me.GroupBox3.Controls.Add(Me.Button六角ボルト)
        Me.GroupBox3.Location = New System.Drawing.Point(451, 149)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(408, 91)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "オネジ系"
        '
        'GroupBoxネジ長さ算出
        '
        Me.GroupBoxネジ長さ算出.Controls.Add(Me.CheckBox不完全ネジ部考慮)
        Me.GroupBoxネジ長さ算出.Controls.Add(Me.TextBoxピッチ数)
        Me.GroupBoxネジ長さ算出.Controls.Add(Me.Label15)
        Me.GroupBoxネジ長さ算出.Controls.Add(Me.Label14)
        Me.GroupBoxネジ長さ算出.Location = New System.Drawing.Point(138, 45)
        Me.GroupBoxネジ長さ算出.Name = "GroupBoxネジ長さ算出"
        Me.GroupBoxネジ長さ算出.Size = New System.Drawing.Size(257, 37)
        Me.GroupBoxネジ長さ算出.TabIndex = 11
        Me.GroupBoxネジ長さ算出.TabStop = False
        Me.GroupBoxネジ長さ算出.Text = "ネジ長さ算出"
        '
        'CheckBox不完全ネジ部考慮
        '
        Me.CheckBox不完全ネジ部考慮.AutoSize = True
        Me.CheckBox不完全ネジ部考慮.Location = New System.Drawing.Point(8, 17)
        Me.CheckBox不完全ネジ部考慮.Name = "CheckBox不完全ネジ部考慮"
        Me.CheckBox不完全ネジ部考慮.Size = New System.Drawing.Size(116, 16)
        Me.CheckBox不完全ネジ部考慮.TabIndex = 6
        Me.CheckBox不完全ネジ部考慮.Text = "不完全ネジ部考慮"
        Me.CheckBox不完全ネジ部考慮.UseVisualStyleBackColor = True
        '
        'TextBoxピッチ数
        '
        Me.TextBoxピッチ数.Location = New System.Drawing.Point(174, 13)
        Me.TextBoxピッチ数.Name = "TextBoxピッチ数"
        Me.TextBoxピッチ数.Size = New System.Drawing.Size(57, 19)
        Me.TextBoxピッチ数.TabIndex = 8
        Me.TextBoxピッチ数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(233, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 12)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Ｐ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(133, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 12)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "ピッチ数"
        '
        'GroupBox六角向き
        '
        Me.GroupBox六角向き.Controls.Add(Me.RadioButton向き２)
        Me.GroupBox六角向き.Controls.Add(Me.RadioButton向き１)
        Me.GroupBox六角向き.Location = New System.Drawing.Point(6, 45)
        Me.GroupBox六角向き.Name = "GroupBox六角向き"
        Me.GroupBox六角向き.Size = New System.Drawing.Size(126, 37)
        Me.GroupBox六角向き.TabIndex = 10
        Me.GroupBox六角向き.TabStop = False
        Me.GroupBox六角向き.Text = "六角の向き"
        '
        'RadioButton向き２
        '
        Me.RadioButton向き２.AutoSize = True
        Me.RadioButton向き２.Location = New System.Drawing.Point(65, 15)
        Me.RadioButton向き２.Name = "RadioButton向き２"
        Me.RadioButton向き２.Size = New System.Drawing.Size(52, 16)
        Me.RadioButton向き２.TabIndex = 1
        Me.RadioButton向き２.TabStop = True
        Me.RadioButton向き２.Text = "向き２"
        Me.RadioButton向き２.UseVisualStyleBackColor = True
        '
        'RadioButton向き１
        '
        Me.RadioButton向き１.AutoSize = True
        Me.RadioButton向き１.Location = New System.Drawing.Point(10, 15)
        Me.RadioButton向き１.Name = "RadioButton向き１"
        Me.RadioButton向き１.Size = New System.Drawing.Size(52, 16)
        Me.RadioButton向き１.TabIndex = 0
        Me.RadioButton向き１.TabStop = True
        Me.RadioButton向き１.Text = "向き１"
        Me.RadioButton向き１.UseVisualStyleBackColor = True
        '
        'Buttonサラ小ねじ
        '
        Me.Buttonサラ小ねじ.Location = New System.Drawing.Point(305, 16)
        Me.Buttonサラ小ねじ.Name = "Buttonサラ小ねじ"
        Me.Buttonサラ小ねじ.Size = New System.Drawing.Size(90, 23)
        Me.Buttonサラ小ねじ.TabIndex = 3
        Me.Buttonサラ小ねじ.Text = "サラ小ねじ"
        Me.Buttonサラ小ねじ.UseVisualStyleBackColor = True
        '
        'Buttonなべ小ねじ
        '
        Me.Buttonなべ小ねじ.Location = New System.Drawing.Point(206, 16)
        Me.Buttonなべ小ねじ.Name = "Buttonなべ小ねじ"
        Me.Buttonなべ小ねじ.Size = New System.Drawing.Size(90, 23)
        Me.Buttonなべ小ねじ.TabIndex = 2
        Me.Buttonなべ小ねじ.Text = "なべ小ねじ"
        Me.Buttonなべ小ねじ.UseVisualStyleBackColor = True
        '
        'Button六角穴付ボルト
        '
        Me.Button六角穴付ボルト.Location = New System.Drawing.Point(111, 16)
        Me.Button六角穴付ボルト.Name = "Button六角穴付ボルト"
        Me.Button六角穴付ボルト.Size = New System.Drawing.Size(90, 23)
        Me.Button六角穴付ボルト.TabIndex = 1
        Me.Button六角穴付ボルト.Text = "六角穴付ボルト"
        Me.Button六角穴付ボルト.UseVisualStyleBackColor = True
        '
        'Button六角ボルト
        '
        Me.Button六角ボルト.Location = New System.Drawing.Point(15, 16)
        Me.Button六角ボルト.Name = "Button六角ボルト"
        Me.Button六角ボルト.Size = New System.Drawing.Size(90, 23)
        Me.Button六角ボルト.TabIndex = 0
        Me.Button六角ボルト.Text = "六角ボルト"
        Me.Button六角ボルト.UseVisualStyleBackColor = True
        '
        'ComboBoxSize
        '
        Me.ComboBoxSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSize.FormattingEnabled = True
        Me.ComboBoxSize.Location = New System.Drawing.Point(6, 18)
        Me.ComboBoxSize.Name = "ComboBoxSize"
        Me.ComboBoxSize.Size = New System.Drawing.Size(63, 20)
        Me.ComboBoxSize.TabIndex = 13
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox下穴深さ)
        Me.GroupBox4.Controls.Add(Me.GroupBox座グリ深さ)
        Me.GroupBox4.Controls.Add(Me.GroupBoxボルト穴径等級)
        Me.GroupBox4.Controls.Add(Me.Button座グリ穴)
        Me.GroupBox4.Controls.Add(Me.Buttonネジ止まり穴)
        Me.GroupBox4.Controls.Add(Me.Buttonネジ穴貫通)
        Me.GroupBox4.Controls.Add(Me.Buttonキリ穴貫通)
        Me.GroupBox4.Location = New System.Drawing.Point(451, 251)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(408, 101)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "板系"
        '
        'GroupBox下穴深さ
        '
        Me.GroupBox下穴深さ.Controls.Add(Me.Label7)
        Me.GroupBox下穴深さ.Controls.Add(Me.Label6)
        Me.GroupBox下穴深さ.Controls.Add(Me.TextBox下穴ピッチ数)
        Me.GroupBox下穴深さ.Location = New System.Drawing.Point(167, 49)
        Me.GroupBox下穴深さ.Name = "GroupBox下穴深さ"
        Me.GroupBox下穴深さ.Size = New System.Drawing.Size(131, 44)
        Me.GroupBox下穴深さ.TabIndex = 58
        Me.GroupBox下穴深さ.TabStop = False
        Me.GroupBox下穴深さ.Text = "ネジ深さからの下穴深さ"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 12)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "ピッチ数"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(111, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 12)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Ｐ"
        '
        'TextBox下穴ピッチ数
        '
        Me.TextBox下穴ピッチ数.Location = New System.Drawing.Point(48, 16)
        Me.TextBox下穴ピッチ数.Name = "TextBox下穴ピッチ数"
        Me.TextBox下穴ピッチ数.Size = New System.Drawing.Size(57, 19)
        Me.TextBox下穴ピッチ数.TabIndex = 56
        Me.TextBox下穴ピッチ数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox座グリ深さ
        '
        Me.GroupBox座グリ深さ.Controls.Add(Me.RadioButton座グリ深い)
        Me.GroupBox座グリ深さ.Controls.Add(Me.RadioButton座グリ浅い)
        Me.GroupBox座グリ深さ.Location = New System.Drawing.Point(303, 49)
        Me.GroupBox座グリ深さ.Name = "GroupBox座グリ深さ"
        Me.GroupBox座グリ深さ.Size = New System.Drawing.Size(99, 44)
        Me.GroupBox座グリ深さ.TabIndex = 54
        Me.GroupBox座グリ深さ.TabStop = False
        Me.GroupBox座グリ深さ.Text = "座グリ穴深さ"
        '
        'RadioButton座グリ深い
        '
        Me.RadioButton座グリ深い.AutoSize = True
        Me.RadioButton座グリ深い.Location = New System.Drawing.Point(54, 18)
        Me.RadioButton座グリ深い.Name = "RadioButton座グリ深い"
        Me.RadioButton座グリ深い.Size = New System.Drawing.Size(45, 16)
        Me.RadioButton座グリ深い.TabIndex = 1
        Me.RadioButton座グリ深い.TabStop = True
        Me.RadioButton座グリ深い.Text = "深い"
        Me.RadioButton座グリ深い.UseVisualStyleBackColor = True
        '
        'RadioButton座グリ浅い
        '
        Me.RadioButton座グリ浅い.AutoSize = True
        Me.RadioButton座グリ浅い.Location = New System.Drawing.Point(7, 18)
        Me.RadioButton座グリ浅い.Name = "RadioButton座グリ浅い"
        Me.RadioButton座グリ浅い.Size = New System.Drawing.Size(45, 16)
        Me.RadioButton座グリ浅い.TabIndex = 0
        Me.RadioButton座グリ浅い.TabStop = True
        Me.RadioButton座グリ浅い.Text = "浅い"
        Me.RadioButton座グリ浅い.UseVisualStyleBackColor = True
        '
        'GroupBoxボルト穴径等級
        '
        Me.GroupBoxボルト穴径等級.Controls.Add(Me.RadioButton穴３級)
        Me.GroupBoxボルト穴径等級.Controls.Add(Me.RadioButton穴２級)
        Me.GroupBoxボルト穴径等級.Controls.Add(Me.RadioButton穴１級)
        Me.GroupBoxボルト穴径等級.Location = New System.Drawing.Point(15, 49)
        Me.GroupBoxボルト穴径等級.Name = "GroupBoxボルト穴径等級"
        Me.GroupBoxボルト穴径等級.Size = New System.Drawing.Size(146, 44)
        Me.GroupBoxボルト穴径等級.TabIndex = 53
        Me.GroupBoxボルト穴径等級.TabStop = False
        Me.GroupBoxボルト穴径等級.Text = "ボルト穴径等級"
        '
        'RadioButton穴３級
        '
        Me.RadioButton穴３級.AutoSize = True
        Me.RadioButton穴３級.Location = New System.Drawing.Point(97, 20)
        Me.RadioButton穴３級.Name = "RadioButton穴３級"
        Me.RadioButton穴３級.Size = New System.Drawing.Size(43, 16)
        Me.RadioButton穴３級.TabIndex = 2
        Me.RadioButton穴３級.TabStop = True
        Me.RadioButton穴３級.Text = "３級"
        Me.RadioButton穴３級.UseVisualStyleBackColor = True
        '
        'RadioButton穴２級
        '
        Me.RadioButton穴２級.AutoSize = True
        Me.RadioButton穴２級.Location = New System.Drawing.Point(54, 20)
        Me.RadioButton穴２級.Name = "RadioButton穴２級"
        Me.RadioButton穴２級.Size = New System.Drawing.Size(43, 16)
        Me.RadioButton穴２級.TabIndex = 1
        Me.RadioButton穴２級.TabStop = True
        Me.RadioButton穴２級.Text = "２級"
        Me.RadioButton穴２級.UseVisualStyleBackColor = True
        '
        'RadioButton穴１級
        '
        Me.RadioButton穴１級.AutoSize = True
        Me.RadioButton穴１級.Location = New System.Drawing.Point(10, 20)
        Me.RadioButton穴１級.Name = "RadioButton穴１級"
        Me.RadioButton穴１級.Size = New System.Drawing.Size(43, 16)
        Me.RadioButton穴１級.TabIndex = 0
        Me.RadioButton穴１級.TabStop = True
        Me.RadioButton穴１級.Text = "１級"
        Me.RadioButton穴１級.UseVisualStyleBackColor = True
        '
        'Button座グリ穴
        '
        Me.Button座グリ穴.Location = New System.Drawing.Point(305, 20)
        Me.Button座グリ穴.Name = "Button座グリ穴"
        Me.Button座グリ穴.Size = New System.Drawing.Size(90, 23)
        Me.Button座グリ穴.TabIndex = 18
        Me.Button座グリ穴.Text = "座グリ穴"
        Me.Button座グリ穴.UseVisualStyleBackColor = True
        '
        'Buttonネジ止まり穴
        '
        Me.Buttonネジ止まり穴.Location = New System.Drawing.Point(211, 20)
        Me.Buttonネジ止まり穴.Name = "Buttonネジ止まり穴"
        Me.Buttonネジ止まり穴.Size = New System.Drawing.Size(90, 23)
        Me.Buttonネジ止まり穴.TabIndex = 2
        Me.Buttonネジ止まり穴.Text = "ネジ止まり穴"
        Me.Buttonネジ止まり穴.UseVisualStyleBackColor = True
        '
        'Buttonネジ穴貫通
        '
        Me.Buttonネジ穴貫通.Location = New System.Drawing.Point(112, 20)
        Me.Buttonネジ穴貫通.Name = "Buttonネジ穴貫通"
        Me.Buttonネジ穴貫通.Size = New System.Drawing.Size(90, 23)
        Me.Buttonネジ穴貫通.TabIndex = 1
        Me.Buttonネジ穴貫通.Text = "ネジ穴貫通"
        Me.Buttonネジ穴貫通.UseVisualStyleBackColor = True
        '
        'Buttonキリ穴貫通
        '
        Me.Buttonキリ穴貫通.Location = New System.Drawing.Point(15, 20)
        Me.Buttonキリ穴貫通.Name = "Buttonキリ穴貫通"
        Me.Buttonキリ穴貫通.Size = New System.Drawing.Size(90, 23)
        Me.Buttonキリ穴貫通.TabIndex = 0
        Me.Buttonキリ穴貫通.Text = "キリ穴貫通"
        Me.Buttonキリ穴貫通.UseVisualStyleBackColor = True
        '
        'Label板厚
        '
        Me.Label板厚.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label板厚.Location = New System.Drawing.Point(10, 19)
        Me.Label板厚.Name = "Label板厚"
        Me.Label板厚.Size = New System.Drawing.Size(57, 18)
        Me.Label板厚.TabIndex = 17
        Me.Label板厚.Text = "Label19"
        Me.Label板厚.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button平座金小)
        Me.GroupBox5.Controls.Add(Me.Button平座金並)
        Me.GroupBox5.Controls.Add(Me.Buttonばね座金)
        Me.GroupBox5.Location = New System.Drawing.Point(452, 363)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(408, 54)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ワッシャ系"
        '
        'Button平座金小
        '
        Me.Button平座金小.Location = New System.Drawing.Point(204, 18)
        Me.Button平座金小.Name = "Button平座金小"
        Me.Button平座金小.Size = New System.Drawing.Size(90, 23)
        Me.Button平座金小.TabIndex = 2
        Me.Button平座金小.Text = "平座金（小形）"
        Me.Button平座金小.UseVisualStyleBackColor = True
        '
        'Button平座金並
        '
        Me.Button平座金並.Location = New System.Drawing.Point(110, 18)
        Me.Button平座金並.Name = "Button平座金並"
        Me.Button平座金並.Size = New System.Drawing.Size(90, 23)
        Me.Button平座金並.TabIndex = 1
        Me.Button平座金並.Text = "平座金（並形）"
        Me.Button平座金並.UseVisualStyleBackColor = True
        '
        'Buttonばね座金
        '
        Me.Buttonばね座金.Location = New System.Drawing.Point(15, 18)
        Me.Buttonばね座金.Name = "Buttonばね座金"
        Me.Buttonばね座金.Size = New System.Drawing.Size(90, 23)
        Me.Buttonばね座金.TabIndex = 0
        Me.Buttonばね座金.Text = "ばね座金"
        Me.Buttonばね座金.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button低ナット)
        Me.GroupBox6.Controls.Add(Me.Buttonナット並)
        Me.GroupBox6.Location = New System.Drawing.Point(452, 428)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(408, 54)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "メネジ系"
        '
        'Button低ナット
        '
        Me.Button低ナット.Location = New System.Drawing.Point(110, 18)
        Me.Button低ナット.Name = "Button低ナット"
        Me.Button低ナット.Size = New System.Drawing.Size(90, 23)
        Me.Button低ナット.TabIndex = 1
        Me.Button低ナット.Text = "ナット３種"
        Me.Button低ナット.UseVisualStyleBackColor = True
        '
        'Buttonナット並
        '
        Me.Buttonナット並.Location = New System.Drawing.Point(15, 18)
        Me.Buttonナット並.Name = "Buttonナット並"
        Me.Buttonナット並.Size = New System.Drawing.Size(90, 23)
        Me.Buttonナット並.TabIndex = 0
        Me.Buttonナット並.Text = "ナット１種"
        Me.Buttonナット並.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label図象名)
        Me.GroupBox7.Controls.Add(Me.Label図面名)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(430, 76)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "出力先情報"
        '
        'Label図象名
        '
        Me.Label図象名.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label図象名.Location = New System.Drawing.Point(72, 43)
        Me.Label図象名.Name = "Label図象名"
        Me.Label図象名.Size = New System.Drawing.Size(347, 18)
        Me.Label図象名.TabIndex = 14
        Me.Label図象名.Text = "Label19"
        Me.Label図象名.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label図面名
        '
        Me.Label図面名.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label図面名.Location = New System.Drawing.Point(72, 17)
        Me.Label図面名.Name = "Label図面名"
        Me.Label図面名.Size = New System.Drawing.Size(347, 18)
        Me.Label図面名.TabIndex = 13
        Me.Label図面名.Text = "0123456789012345678901234567890123456789"
        Me.Label図面名.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(19, 46)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 12)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "図象名："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(19, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 12)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "図面名："
        '
        'Button作図実行
        '
        Me.Button作図実行.Location = New System.Drawing.Point(699, 498)
        Me.Button作図実行.Name = "Button作図実行"
        Me.Button作図実行.Size = New System.Drawing.Size(75, 39)
        Me.Button作図実行.TabIndex = 8
        Me.Button作図実行.Text = "作図実行"
        Me.Button作図実行.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(780, 498)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(75, 39)
        Me.Buttonキャンセル.TabIndex = 9
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(11, 516)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(75, 23)
        Me.Button設定.TabIndex = 10
        Me.Button設定.Text = "設定"
        Me.Button設定.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(637, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(226, 61)
        Me.Panel1.TabIndex = 50
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("HG丸ｺﾞｼｯｸM-PRO", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(161, 16)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "サンプル工房"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 37)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(146, 12)
        Me.LinkLabel1.TabIndex = 49
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.sample-works.example/"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(173, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 48
        Me.PictureBox1.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton板部点線)
        Me.GroupBox10.Controls.Add(Me.RadioButton全て実線)
        Me.GroupBox10.Location = New System.Drawing.Point(451, 493)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(238, 46)
        Me.GroupBox10.TabIndex = 51
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "線種構成"
        '
        'RadioButton板部点線
        '
        Me.RadioButton板部点線.AutoSize = True
        Me.RadioButton板部点線.Location = New System.Drawing.Point(139, 20)
        Me.RadioButton板部点線.Name = "RadioButton板部点線"
        Me.RadioButton板部点線.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton板部点線.TabIndex = 1
        Me.RadioButton板部点線.TabStop = True
        Me.RadioButton板部点線.Text = "板部点線"
        Me.RadioButton板部点線.UseVisualStyleBackColor = True
        '
        'RadioButton全て実線
        '
        Me.RadioButton全て実線.AutoSize = True
        Me.RadioButton全て実線.Location = New System.Drawing.Point(35, 20)
        Me.RadioButton全て実線.Name = "RadioButton全て実線"
        Me.RadioButton全て実線.Size = New System.Drawing.Size(68, 16)
        Me.RadioButton全て実線.TabIndex = 0
        Me.RadioButton全て実線.TabStop = True
        Me.RadioButton全て実線.Text = "全て実線"
        Me.RadioButton全て実線.UseVisualStyleBackColor = True
        '
        'GroupBox作図向き
        '
        Me.GroupBox作図向き.Controls.Add(Me.RadioButton側面)
        Me.GroupBox作図向き.Controls.Add(Me.RadioButton上面)
        Me.GroupBox作図向き.Location = New System.Drawing.Point(451, 94)
        Me.GroupBox作図向き.Name = "GroupBox作図向き"
        Me.GroupBox作図向き.Size = New System.Drawing.Size(132, 44)
        Me.GroupBox作図向き.TabIndex = 52
        Me.GroupBox作図向き.TabStop = False
        Me.GroupBox作図向き.Text = "作図の向き"
        '
        'RadioButton側面
        '
        Me.RadioButton側面.AutoSize = True
        Me.RadioButton側面.Location = New System.Drawing.Point(68, 20)
        Me.RadioButton側面.Name = "RadioButton側面"
        Me.RadioButton側面.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton側面.TabIndex = 1
        Me.RadioButton側面.TabStop = True
        Me.RadioButton側面.Text = "側面"
        Me.RadioButton側面.UseVisualStyleBackColor = True
        '
        'RadioButton上面
        '
        Me.RadioButton上面.AutoSize = True
        Me.RadioButton上面.Location = New System.Drawing.Point(10, 20)
        Me.RadioButton上面.Name = "RadioButton上面"
        Me.RadioButton上面.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton上面.TabIndex = 0
        Me.RadioButton上面.TabStop = True
        Me.RadioButton上面.Text = "上面"
        Me.RadioButton上面.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ComboBoxSize)
        Me.GroupBox12.Location = New System.Drawing.Point(595, 94)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(77, 44)
        Me.GroupBox12.TabIndex = 53
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "サイズ"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label板厚)
        Me.GroupBox13.Location = New System.Drawing.Point(678, 94)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(77, 44)
        Me.GroupBox13.TabIndex = 54
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "板厚"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(867, 552)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox作図向き)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button設定)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.Button作図実行)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox側面作図結果)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormMain"
        Me.Text = "ネジ作図 for CAE2D"
        Me.GroupBox側面作図結果.ResumeLayout(False)
        Me.GroupBox側面作図結果.PerformLayout()
        Me.GroupBoxネジ長さ調整.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBoxネジ長さ算出.ResumeLayout(False)
        Me.GroupBoxネジ長さ算出.PerformLayout()
        Me.GroupBox六角向き.ResumeLayout(False)
        Me.GroupBox六角向き.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox下穴深さ.ResumeLayout(False)
        Me.GroupBox下穴深さ.PerformLayout()
        Me.GroupBox座グリ深さ.ResumeLayout(False)
        Me.GroupBox座グリ深さ.PerformLayout()
        Me.GroupBoxボルト穴径等級.ResumeLayout(False)
        Me.GroupBoxボルト穴径等級.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox作図向き.ResumeLayout(False)
        Me.GroupBox作図向き.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox側面作図結果 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox結果2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox結果1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox結果厚さ合計 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox結果ネジ部長さ As System.Windows.Forms.TextBox
    Friend WithEvents TextBox結果呼び長さ As System.Windows.Forms.TextBox
    Friend WithEvents TextBox結果ピッチ As System.Windows.Forms.TextBox
    Friend WithEvents TextBox結果サイズ As System.Windows.Forms.TextBox
    Friend WithEvents Label結果2 As System.Windows.Forms.Label
    Friend WithEvents Label結果1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button項目削除 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox厚さ合計 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ09 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称09 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ08 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称08 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ07 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称07 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ06 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称06 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ05 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称05 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ04 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称04 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ03 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称03 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox厚さ02 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox名称02 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox厚さ01 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox名称01 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Buttonサラ小ねじ As System.Windows.Forms.Button
    Friend WithEvents Buttonなべ小ねじ As System.Windows.Forms.Button
    Friend WithEvents Button六角穴付ボルト As System.Windows.Forms.Button
    Friend WithEvents Button六角ボルト As System.Windows.Forms.Button
    Friend WithEvents Button全削除 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBoxピッチ数 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CheckBox不完全ネジ部考慮 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Buttonネジ止まり穴 As System.Windows.Forms.Button
    Friend WithEvents Buttonネジ穴貫通 As System.Windows.Forms.Button
    Friend WithEvents Buttonキリ穴貫通 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button平座金小 As System.Windows.Forms.Button
    Friend WithEvents Button平座金並 As System.Windows.Forms.Button
    Friend WithEvents Buttonばね座金 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button低ナット As System.Windows.Forms.Button
    Friend WithEvents Buttonナット並 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button作図実行 As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
    Friend WithEvents Label図象名 As System.Windows.Forms.Label
    Friend WithEvents Label図面名 As System.Windows.Forms.Label
    Friend WithEvents Label板厚 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxネジ長さ調整 As System.Windows.Forms.GroupBox
    Friend WithEvents Button長く As System.Windows.Forms.Button
    Friend WithEvents Button短く As System.Windows.Forms.Button
    Friend WithEvents GroupBox六角向き As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton向き２ As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton向き１ As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxSize As System.Windows.Forms.ComboBox
    Friend WithEvents Button設定 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton板部点線 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton全て実線 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox作図向き As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton側面 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton上面 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox下穴深さ As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox下穴ピッチ数 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox座グリ深さ As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton座グリ深い As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton座グリ浅い As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxボルト穴径等級 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton穴３級 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton穴２級 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton穴１級 As System.Windows.Forms.RadioButton
    Friend WithEvents Button座グリ穴 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxネジ長さ算出 As System.Windows.Forms.GroupBox

End Class
