''' <summary>
''' The PDF of the estimate: what the sheets print, in which order, on how many pages, and the
''' report-layout dialogs and the progress cancel around it.
''' </summary>
Public Class PDFTests

    ''' <summary>
    ''' A child-detail row 名称 in row 行 of the top sheet; its child sheet gets one row 行名.
    ''' </summary>
    Private Shared Function 子明細を作る(親父 As 親父クラス, 行 As Integer, 名称 As String, 行名 As String, 単価 As String) As ノードクラス
        Dim 上 As ノードクラス = 親父.指定ノード(0)
        上.属性セット_ビューから(行, 行属性.G親行, 親父)
        上.セルデータ更新_手入力でセル変更(行, 11, 名称, 親父)
        上.はじめて親行を開くときノード追加(上.行要素リスト(行), 親父)
        Dim 子 As ノードクラス = 親父.指定ノード(上.行要素リスト(行).子明細ID)
        行を入力(親父, 子, 2, 行名, "2", 単価)
        Return 子
    End Function

    ''' <summary>
    ''' The top sheet 本館工事 with the child detail 内装工事 (型枠 2 × 1,500 and 鉄筋 3 × 100) and a
    ''' total row.
    ''' </summary>
    Private Shared Function 二枚の見積(画面 As _MForm) As 親父クラス
        Dim 親父 As 親父クラス = テスト用.親父(画面)
        親父.指定ノード(0)._タイトル名称 = "本館工事"
        Dim 子 As ノードクラス = 子明細を作る(親父, 2, "内装工事", "型枠", "1500")
        行を入力(親父, 子, 3, "鉄筋", "3", "100")
        親父.指定ノード(0).再配置_合計行挿入_画面から(親父)
        親父.起動時処理合計フル更新(0)
        親父.ポプリ設定.出力設定_出力範囲 = 処理範囲.最上位以下全て
        Return 親父
    End Function

    Private Shared Function PDFの文字(パス As String) As String
        Using 読む As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & パス & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return 読む.StandardOutput.ReadToEnd()
        End Using
    End Function

    Private Shared Function PDFの頁数(パス As String) As Integer
        Dim 読む As New iTextSharp.text.pdf.PdfReader(パス)
        Dim 頁数 As Integer = 読む.NumberOfPages
        読む.Close()
        Return 頁数
    End Function

    ''' <summary>
    ''' A new path in the test run's own home folder, which tests/run removes afterwards.
    ''' </summary>
    Private Shared Function 一時パス(名前 As String) As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), Guid.NewGuid().ToString() & 名前)
    End Function

    <Fact>
    Public Sub PDF出力で両方の明細と合計が出て_ビューアーが無ければそう伝える()
        Dim 画面 = メイン画面を開く()
        Dim PATH As String = Environment.GetEnvironmentVariable("PATH")
        Try
            二枚の見積(画面)
            ' With no program on PATH the system has no viewer to open the PDF with.
            Environment.SetEnvironmentVariable("PATH", IO.Directory.CreateDirectory(一時パス("")).FullName)
            ダイアログに答える(Sub() 画面.PDF出力ToolStripMenuItem.PerformClick(), DialogResult.OK)
            Environment.SetEnvironmentVariable("PATH", PATH)

            Assert.Contains("開くことができませんでした", 答えたダイアログ.Last())
            Dim パス As String = IO.Directory.GetFiles(宣言.パス_フォルダ_マイドキュ内PDF保存先(), "*.PDF").Single()
            Dim 文字 As String = PDFの文字(パス)
            Assert.Contains("本館工事", 文字)
            Assert.Contains("内装工事", 文字)
            Assert.Contains("型枠", 文字)
            Assert.Contains("3,300", 文字)
            Assert.Equal(2, PDFの頁数(パス))
        Finally
            Environment.SetEnvironmentVariable("PATH", PATH)
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 別紙明細は最後に出て_出力しない明細は出ない()
        Dim 画面 = メイン画面を開く()
        Try
            Dim 親父 As 親父クラス = テスト用.親父(画面)
            子明細を作る(親父, 2, "別紙工事", "別紙の行", "100").子明細出力設定 = 子明細出力設定.別紙明細
            子明細を作る(親父, 3, "除外工事", "除外の行", "100").子明細出力設定 = 子明細出力設定.出力しない
            子明細を作る(親父, 4, "通常工事", "通常の行", "100")
            親父.ポプリ設定.出力設定_出力範囲 = 処理範囲.最上位以下全て
            Dim パス As String = 一時パス(".pdf")

            Assert.True(帳票PDF出力クラス.PDF作成(親父, 0, パス))
            Dim 文字 As String = PDFの文字(パス)
            Assert.True(文字.IndexOf("通常の行") < 文字.IndexOf("別紙の行"))
            Assert.DoesNotContain("除外の行", 文字)

            親父.ポプリ設定.出力設定_別紙明細出力場所 = 別紙明細出力場所.出力しない
            Assert.True(帳票PDF出力クラス.PDF作成(親父, 0, パス))
            Assert.DoesNotContain("別紙の行", PDFの文字(パス))
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 帳票の書式設定で変えた頁行数で次のPDFが頁分けされる()
        Dim 画面 = メイン画面を開く()
        Try
            Dim 親父 As 親父クラス = 二枚の見積(画面)
            Dim 子 As ノードクラス = 親父.指定ノード(1)
            For 行 As Integer = 4 To 14
                行を入力(親父, 子, 行, "資材" & 行, "1", "10")
            Next
            Dim パス As String = 一時パス(".pdf")
            Assert.True(帳票PDF出力クラス.PDF作成(親父, 0, パス))
            Assert.Equal(2, PDFの頁数(パス))

            ' The dialog's 1頁の行数 box is set to 10 before OK.
            Dim タイマー As New Timer With {.Interval = 50}
            AddHandler タイマー.Tick,
                Sub()
                    For Each フォーム As 帳票設定フォーム In Application.OpenForms.OfType(Of 帳票設定フォーム)().ToList()
                        CType(フォーム.Controls.Find("帳票設定_頁行数", True)(0), NumericUpDown).Value = 10
                        フォーム.DialogResult = DialogResult.OK
                    Next
                End Sub
            タイマー.Start()
            画面.帳票レイアウト設定ToolStripMenuItem.PerformClick()
            タイマー.Dispose()

            Assert.Equal(10, 親父.アプリ設定.帳票設定_頁行数)
            Assert.True(帳票PDF出力クラス.PDF作成(親父, 0, パス))
            Assert.Equal(4, PDFの頁数(パス))
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 処理を中断するとPDFは作られない()
        Dim 画面 = メイン画面を開く()
        Try
            Dim 親父 As 親父クラス = テスト用.親父(画面)
            For 行 As Integer = 2 To 7
                子明細を作る(親父, 行, "工事" & 行, "行" & 行, "100")
            Next
            親父.ポプリ設定.出力設定_出力範囲 = 処理範囲.最上位以下全て
            Dim パス As String = 一時パス(".pdf")
            ' The click is posted before the output starts, so the output's first pass through its
            ' messages presses the shown progress form's cancel button.
            Dim 押す As Action = Nothing
            押す = Sub()
                       Dim フォーム = Application.OpenForms.OfType(Of _プログレスフォーム)().FirstOrDefault()
                       If フォーム Is Nothing Then 画面.BeginInvoke(押す) Else フォーム.Cancel_Button.PerformClick()
                   End Sub
            画面.BeginInvoke(押す)
            Dim 結果 As Boolean = 帳票PDF出力クラス.PDF作成(親父, 0, パス)

            Assert.False(結果)
            Assert.False(IO.File.Exists(パス))
        Finally
            閉じる(画面)
        End Try
    End Sub

End Class
