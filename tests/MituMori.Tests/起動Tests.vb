''' <summary>
''' The program's start: the main window with an empty estimate, on the saved defaults.
''' </summary>
Public Class 起動Tests

    ''' <summary>
    ''' A fresh start shows node 0 with one grid row per row element, and nothing is marked edited.
    ''' </summary>
    <Fact>
    Public Sub メイン画面に最上位明細の行が出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Assert.Equal(0, 画面.DGV.現在ノードID)
            Assert.True(画面.DGV.RowCount > 0)
            Assert.Equal(画面.DGV.参現在ノード.行要素リストcount, 画面.DGV.RowCount)
            Assert.False(親父(画面).編集されました)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' A report setting saved beforehand is read at start, and the first-run flag is off after one
    ''' start. A second start adds no answered dialog.
    ''' </summary>
    <Fact>
    Public Sub 保存された規定値で始まり初回チェックは一度だけ出る()
        Dim 帳票 As New アプリ帳票設定クラス With {.デフォ文字列_小計 = "小計テスト"}
        Dim 仮親父 As New 親父クラス With {.アプリ設定 = 帳票}
        Assert.True(New FSOクラス().現在ファイル保存_帳票設定(仮親父, 宣言.パス_ファイルパス_デフォルトアプリ設定()))

        Dim 画面 As _MForm = メイン画面を開く(設定を残す:=True)
        閉じる(画面)
        Assert.Equal("小計テスト", 親父(画面).アプリ設定.デフォ文字列_小計)
        Assert.False(親父(画面).ポプリ設定.初回起動です)

        Dim 件数 As Integer = 答えたダイアログ.Count
        画面 = メイン画面を開く(設定を残す:=True)
        閉じる(画面)
        Assert.Equal(件数, 答えたダイアログ.Count)
    End Sub

    ''' <summary>
    ''' After each error the newest log, by file name, is taken; the last one must hold the second
    ''' message but not the first.
    ''' </summary>
    <Fact>
    Public Sub 二度目のエラーのログは一度目を繰り返さない()
        Dim フォルダ As String = 宣言.パス_フォルダ_マイドキュ内エラー()
        Dim 最新 As String = ""
        For Each 文 In {"一度目のエラー", "二度目のエラー"}
            ダイアログに答える(Sub() Program.ShowErrorMessage(New InvalidOperationException(文), "テスト"), DialogResult.No)
            最新 = IO.Directory.GetFiles(フォルダ).Max()
        Next
        Dim 中身 As String = IO.File.ReadAllText(最新)
        Assert.Contains("二度目のエラー", 中身)
        Assert.DoesNotContain("一度目のエラー", 中身)
    End Sub

End Class
