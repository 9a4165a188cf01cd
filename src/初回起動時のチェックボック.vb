''' <summary>
''' Keeps the button disabled until all five checkboxes, Ch1 through Ch5, are checked. Each checkbox
''' change re-evaluates this through 表示更新, and clicking the enabled button closes the form.
''' </summary>
Public Class 初回起動時のチェックボック

    Private Sub Ch1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch1.CheckedChanged, Ch2.CheckedChanged, Ch3.CheckedChanged, Ch4.CheckedChanged, Ch5.CheckedChanged
        表示更新()
    End Sub

    Private Sub 表示更新()
        If Ch1.Checked = True And Ch2.Checked = True And Ch3.Checked = True And Ch4.Checked = True And Ch5.Checked = True Then
            Btn.Enabled = True
        Else
            Btn.Enabled = False
        End If

    End Sub

    Private Sub Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn.Click
        Me.Close()
    End Sub

End Class
