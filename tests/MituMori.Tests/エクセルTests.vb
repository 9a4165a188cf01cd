Imports ClosedXML.Excel

''' <summary>
''' The output dialog and the Excel files of the estimate and its cover, made from the main
''' window's entry points. Opening the written file fails under the tests' Mono (no viewer), so
''' each output ends in the program's message, which the tests answer.
''' </summary>
Public Class エクセルTests

    ''' <summary>
    ''' The top sheet has the parent row 躯体工事 (row 3) whose child sheet holds 型枠 2 × 1,500.
    ''' </summary>
    Private Shared Sub 二枚の見積を作る(親父 As 親父クラス)
        Dim 上 As ノードクラス = 親父.指定ノード(0)
        上.再配置_行数整理(親父)
        上.セルデータ更新_手入力でセル変更(3, 11, "躯体工事", 親父)
        上.属性セット_ビューから(3, 行属性.G親行, 親父)
        上.はじめて親行を開くときノード追加(上.行要素リスト(3), 親父)
        Dim 子 As ノードクラス = 親父.指定ノード(上.行要素リスト(3).子明細ID)
        子.再配置_行数整理(親父)
        行を入力(親父, 子, 3, "型枠", "2", "1500")
        親父.起動時処理合計フル更新(0)
    End Sub

    ''' <summary>
    ''' The output folder is emptied, 入口 runs, and the one workbook it wrote is returned.
    ''' </summary>
    Private Shared Function 出力されたブック(入口 As Action) As XLWorkbook
        Dim フォルダ As String = 宣言.パス_フォルダ_マイドキュ内エクセル保存先()
        If IO.Directory.Exists(フォルダ) Then IO.Directory.Delete(フォルダ, True)
        入口()
        Return New XLWorkbook(IO.Directory.GetFiles(フォルダ).Single())
    End Function

    ''' <summary>
    ''' Runs 入口, which shows the output dialog modally; 操作 runs on the shown dialog (its
    ''' message boxes answered), then the dialog is closed.
    ''' </summary>
    Private Shared Sub 出力フォームで(入口 As Action, 操作 As Action(Of 帳票出力フォーム))
        Dim タイマー As New Timer With {.Interval = 50}
        AddHandler タイマー.Tick,
            Sub()
                Dim フォーム = Application.OpenForms.OfType(Of 帳票出力フォーム)().FirstOrDefault()
                If フォーム Is Nothing OrElse Not フォーム.Visible Then Return
                タイマー.Stop()
                ダイアログに答える(Sub() 操作(フォーム), DialogResult.OK)
                フォーム.Close()
            End Sub
        タイマー.Start()
        Try
            入口()
        Finally
            タイマー.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub エクセル出力に二枚の明細の行が出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            ' The behaviour settings saved by an earlier window may hold other choices.
            親父(画面).ポプリ設定.出力設定_エクセル内容 = エクセル出力内容.見積
            親父(画面).ポプリ設定.出力設定_エクセル保護する = エクセルシート保護.シート保護しない
            二枚の見積を作る(親父(画面))
            Using ブック = 出力されたブック(Sub() ダイアログに答える(Sub() 画面.エクセル保存ToolStripMenuItem.PerformClick(), DialogResult.OK))
                Assert.Equal(2, ブック.Worksheets.Count)
                Dim 上 = ブック.Worksheet(1)
                Assert.Equal("躯体工事", 上.Cell("D5").GetString())
                Assert.Equal(3000D, 上.Cell("I5").GetValue(Of Decimal)())
                Dim 子 = ブック.Worksheet(2)
                Assert.Equal(New Object() {"型枠", 2D, 1500D, 3000D},
                             New Object() {子.Cell("D5").GetString(), 子.Cell("F5").GetValue(Of Decimal)(), 子.Cell("H5").GetValue(Of Decimal)(), 子.Cell("I5").GetValue(Of Decimal)()})
                Assert.Equal("金　額", 子.Cell("I1").GetString())
                Assert.False(子.IsProtected)
            End Using
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 表紙ページで選んだ書式のセルに表紙と合計が出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            二枚の見積を作る(親父(画面))
            Using ブック = 出力されたブック(
                Sub() 出力フォームで(Sub() 画面.表紙出力ToolStripMenuItem.PerformClick(),
                    Sub(フォーム)
                        Assert.Same(フォーム.表紙ページ, フォーム.タブ.SelectedTab)
                        フォーム.C書式.SelectedIndex = 1
                        Assert.Equal("宛名  [C8]", フォーム.L表紙(1).Text)
                        フォーム.T表紙(1).Text = "テスト建設株式会社"
                        フォーム.B表紙出力.PerformClick()
                    End Sub))
                Dim 表紙 = ブック.Worksheet("書式2")
                Assert.Equal("テスト建設株式会社", 表紙.Cell("C8").GetString())
                Assert.Equal(3000D, 表紙.Cell("H13").GetValue(Of Decimal)())
            End Using
            Assert.Equal("書式2", 親父(画面).表紙内容くん.表紙シート名)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 出力ページで選んだ内容と保護でエクセルが出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            二枚の見積を作る(親父(画面))
            Using ブック = 出力されたブック(
                Sub() 出力フォームで(Sub() 画面.印刷ToolStripMenuItem.PerformClick(),
                    Sub(フォーム)
                        Assert.Same(フォーム.出力ページ, フォーム.タブ.SelectedTab)
                        フォーム.Cエクセル内容.SelectedIndex = エクセル出力内容.金抜
                        フォーム.Cエクセル保護.SelectedIndex = エクセルシート保護.単価備考以外
                        フォーム.Bエクセル.PerformClick()
                    End Sub))
                Dim 子 = ブック.Worksheet(2)
                Assert.Equal("型枠", 子.Cell("D5").GetString())
                Assert.Equal(2D, 子.Cell("F5").GetValue(Of Decimal)())
                Assert.True(子.Cell("H5").IsEmpty() AndAlso 子.Cell("I5").IsEmpty())
                Assert.True(子.IsProtected)
                Assert.False(子.Cell("H5").Style.Protection.Locked)
                Assert.True(子.Cell("D5").Style.Protection.Locked)
            End Using
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 明細書ひな形があればその書式で各明細が出る()
        Dim 親父 As New 親父クラス
        二枚の見積を作る(親父)
        Dim ひな形 As String = 宣言.パス_エクセルひな形明細ファイルフルパス()
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ひな形))
        Using 作成 As New XLWorkbook()
            作成.AddWorksheet("ひな形").Cell("A1").SetValue("会社の見出し")
            作成.SaveAs(ひな形)
        End Using
        Dim パス As String = IO.Path.Combine(IO.Path.GetTempPath(), "ひな形テスト.xlsx")
        Try
            Assert.True(帳票エクセル出力クラス.明細書作成(親父, 0, パス))
            Using ブック As New XLWorkbook(パス)
                Assert.Equal(2, ブック.Worksheets.Count)
                Assert.Equal("会社の見出し", ブック.Worksheet(2).Cell("A1").GetString())
                Assert.Equal("型枠", ブック.Worksheet(2).Cell("D5").GetString())
            End Using
        Finally
            IO.File.Delete(ひな形)
            IO.File.Delete(パス)
        End Try
    End Sub

End Class
