''' <summary>
''' A small borderless window with the splash image, shown before the main window and closed
''' once it is shown.
''' </summary>
Public Class スプラッシュ
    Inherits Form

    Private Shared 表示中 As スプラッシュ

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        Dim 画像 As Image = My.Resources.スプラッシュ
        BackgroundImage = 画像
        BackgroundImageLayout = ImageLayout.Stretch
        ClientSize = If(画像 IsNot Nothing AndAlso 画像.Width > 1, 画像.Size, New Size(400, 250))
    End Sub

    Public Shared Sub ShowSplash()
        表示中 = New スプラッシュ
        表示中.Show()
        表示中.Refresh()
    End Sub

    Public Shared Sub CloseSplash()
        If 表示中 Is Nothing Then Exit Sub
        表示中.Close()
        表示中.Dispose()
        表示中 = Nothing
    End Sub

End Class
