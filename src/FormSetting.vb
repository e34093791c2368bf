''' <summary>
''' Provides the settings dialog for the thick and thin line widths. When the form is shown, each of
''' the two combo boxes is bound to its own table of fifteen named caeLineWidth values and
''' preselected from Common.parameter. Save asks for confirmation, writes both selections back,
''' calls Common.save and closes, while Cancel closes without writing anything. CBLineWidth pairs a
''' display name with a line width.
''' </summary>
Public Structure CBLineWidth
    Public name As String
    Public lineWidth As caeLineWidth
    Public Sub New(ByVal n As String, ByVal lw As caeLineWidth)
        Me.lineWidth = lw
        Me.name = n
    End Sub
End Structure

Public Class FormSetting

    Private Sub FormSetting_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        SetupComboBox(ComboBox太線)
        SetupComboBox(ComboBox細線)

        ' SelectedValue only matches once DataSource and ValueMember are set, so these lines must
        ' run after SetupComboBox. The LW column keeps its values as Integer, so the width is
        ' given as Integer too.
        ComboBox太線.SelectedValue = CInt(Common.parameter.太線)
        ComboBox細線.SelectedValue = CInt(Common.parameter.細線)
    End Sub

    ''' <summary>
    ''' Builds a new DataTable for each combo box, so the two boxes never share a data source and
    ''' their selections stay independent.
    ''' </summary>
    Private Sub SetupComboBox(ByVal cb As ComboBox)
        Dim dtb As DataTable = New DataTable()
        dtb.Columns.Add("NAME", GetType(String))
        dtb.Columns.Add("LW", GetType(caeLineWidth))

        ' sarray and larray are parallel: entry i of one labels entry i of the other, so both must
        ' keep the same length and order.
        Dim sarray() As String = {"W1(極細線)", "W2(細線)", "W3", "W4(普通線)", "W5", "W6", "W7", "W8(太線)", _
                                    "W9", "W10", "W11", "W12", "W13", "W14", "W15(幅付線)"}
        Dim larray() As caeLineWidth = {caeLineWidth.caeLineWidthExtraThin, caeLineWidth.caeLineWidthThin, caeLineWidth.caeLineWidth3, _
                caeLineWidth.caeLineWidthSolid, caeLineWidth.caeLineWidth5, caeLineWidth.caeLineWidth6, caeLineWidth.caeLineWidth7, _
                caeLineWidth.caeLineWidthThick, caeLineWidth.caeLineWidth9, caeLineWidth.caeLineWidth10, caeLineWidth.caeLineWidth11, _
                caeLineWidth.caeLineWidth12, caeLineWidth.caeLineWidth13, caeLineWidth.caeLineWidth14, caeLineWidth.caeLineWidthBold}

        For i As Integer = 0 To sarray.GetLength(0) - 1
            Dim newRow As DataRow = dtb.NewRow()
            newRow("NAME") = sarray(i)
            newRow("LW") = larray(i)
            dtb.Rows.Add(newRow)
        Next
        dtb.AcceptChanges()
        cb.DataSource = dtb
        cb.DisplayMember = "NAME"
        cb.ValueMember = "LW"
    End Sub

    Private Sub Button保存_Click(sender As Object, e As EventArgs) Handles Button保存.Click
        Dim r As DialogResult = MessageBox.Show("設定を保存してもよろしいですか？", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        ' Any answer other than OK leaves the dialog open with nothing stored.
        If r = DialogResult.OK Then
            ' SelectedValue holds the LW value of the chosen row, which is converted through
            ' Integer back to caeLineWidth.
            Common.parameter.太線 = CType(CInt(ComboBox太線.SelectedValue), caeLineWidth)
            Common.parameter.細線 = CType(CInt(ComboBox細線.SelectedValue), caeLineWidth)
            Common.save()
            Close()
        End If
    End Sub

    Private Sub Buttonキャンセル_Click(sender As Object, e As EventArgs) Handles Buttonキャンセル.Click
        Close()
    End Sub
End Class
