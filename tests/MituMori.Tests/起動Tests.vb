''' <summary>
''' The program's start: the main window with an empty estimate.
''' </summary>
Public Class 起動Tests

    <Fact>
    Public Sub メイン画面に最上位明細の行が出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Assert.Equal(0, 画面.DGV.現在ノードID)
            Assert.True(画面.DGV.RowCount > 0)
            Assert.Equal(画面.DGV.参現在ノード.行要素リストcount, 画面.DGV.RowCount)
            Assert.False(親父(画面).編集されました)
        Finally
            画面.Close()
        End Try
    End Sub

End Class
