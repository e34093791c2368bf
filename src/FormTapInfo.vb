''' <summary>
''' Shows a fixed notice on tapped holes: the inner diameter follows the JIS B 0205 metric coarse
''' internal thread, drawn values are not for machining, and the pilot depth is provisional. OK
''' clears Common.parameter.タップ穴止め注意表示 when the box is checked, then closes.
''' </summary>
Public Class FormTapInfo

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBoxInfo.TextChanged

    End Sub

    Private Sub FormTapInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBoxInfo.AppendText("ネジ穴の内径は、メートル並目（JIS B 0205）のめねじ内径で作図しています。" + vbCrLf)
        TextBoxInfo.AppendText("本ツールで作図された下穴径の値を、加工指示の値に使用しないでください。" + vbCrLf)
        TextBoxInfo.AppendText("また、下穴深さはネジ止まり穴を作図する上での仮の値です。" + vbCrLf)
        TextBoxInfo.AppendText("実際の加工に合わせて、下穴深さを修正してください。")
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Common.parameter.タップ穴止め注意表示 = Not CheckBox表示.Checked
        Close()
    End Sub
End Class
