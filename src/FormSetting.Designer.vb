<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetting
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

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox太線 = New System.Windows.Forms.ComboBox()
        Me.ComboBox細線 = New System.Windows.Forms.ComboBox()
        Me.Button保存 = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "太線"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "細線"
        '
        'ComboBox太線
        '
        Me.ComboBox太線.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox太線.FormattingEnabled = True
        Me.ComboBox太線.Location = New System.Drawing.Point(43, 7)
        Me.ComboBox太線.Name = "ComboBox太線"
        Me.ComboBox太線.Size = New System.Drawing.Size(183, 20)
        Me.ComboBox太線.TabIndex = 2
        '
        'ComboBox細線
        '
        Me.ComboBox細線.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox細線.FormattingEnabled = True
        Me.ComboBox細線.Location = New System.Drawing.Point(43, 33)
        Me.ComboBox細線.Name = "ComboBox細線"
        Me.ComboBox細線.Size = New System.Drawing.Size(183, 20)
        Me.ComboBox細線.TabIndex = 3
        '
        'Button保存
        '
        Me.Button保存.Location = New System.Drawing.Point(70, 61)
        Me.Button保存.Name = "Button保存"
        Me.Button保存.Size = New System.Drawing.Size(75, 23)
        Me.Button保存.TabIndex = 4
        Me.Button保存.Text = "保存"
        Me.Button保存.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(151, 61)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(75, 23)
        Me.Buttonキャンセル.TabIndex = 5
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'FormSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(236, 90)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.Button保存)
        Me.Controls.Add(Me.ComboBox細線)
        Me.Controls.Add(Me.ComboBox太線)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "線の太さ設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox太線 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox細線 As System.Windows.Forms.ComboBox
    Friend WithEvents Button保存 As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
End Class
