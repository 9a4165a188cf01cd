''' <summary>
''' Progress form whose cancel button hides the form and raises the shared abort flag モジュール宣言用_処理中断,
''' which each new instance clears.
''' </summary>
Public Class _プログレスフォーム

    Private Sub Cancel_Button_Click(
                    ByVal sender As Object,
                    ByVal e As System.EventArgs
                    ) Handles Cancel_Button.Click
        Me.Visible = False
        モジュール宣言用_処理中断 = True
    End Sub
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        '処理中断を解除しておきます
        モジュール宣言用_処理中断 = False

    End Sub

End Class
