Imports System.IO

''' <summary>
''' The file jobs of the main window: save and open estimates, the recent list, exit, child-detail
''' files, settings files and the automatic backups.
''' </summary>
Public Class ファイルTests

    Private Shared Sub 行を入力(画面 As _MForm, ノード As ノードクラス, 行 As Integer, 名称 As String, 数量 As String, 単価 As String)
        テスト用.行を入力(親父(画面), ノード, 行, 名称, 数量, 単価)
        画面.DGV.画面更新_表テキスト()
    End Sub

    Private Shared Function 見積書パス(名前 As String) As String
        Directory.CreateDirectory(パス_フォルダ_マイドキュ内_見積書保存先())
        Return Path.Combine(パス_フォルダ_マイドキュ内_見積書保存先(), 名前)
    End Function

    ''' <summary>
    ''' Ctrl+S writes the estimate; the program started with its path shows the rows again; exit
    ''' keeps the recent list, and after a new start the recent item opens it once more.
    ''' </summary>
    <Fact>
    Public Sub 保存した見積りは起動時と最近使ったファイルから同じ行で開く()
        Dim パス As String = 見積書パス("Mitsumori保存.EBS")
        Dim 画面 As _MForm = メイン画面を開く(設定を残す:=True)
        Try
            行を入力(画面, 親父(画面).指定ノード(0), 3, "型枠", "2", "1500")
            親父(画面).現在フォルダフルパス = Path.GetDirectoryName(パス) & Path.DirectorySeparatorChar
            親父(画面).現在ファイル名 = Path.GetFileName(パス)
            キー(画面, Keys.Control Or Keys.S)
            Assert.True(File.Exists(パス))
            Assert.False(親父(画面).編集されました)
        Finally
            画面.Close()
        End Try

        Program.起動時ファイルパス = パス
        Try
            画面 = メイン画面を開く(設定を残す:=True)
        Finally
            Program.起動時ファイルパス = ""
        End Try
        Try
            Assert.Equal("型枠", 親父(画面).指定ノード(0).行要素リスト(3)._名称)
            Assert.Equal(3000L, 親父(画面).起動時処理合計フル更新(0))
            Assert.Equal("Mitsumori保存", 画面.Text)
            画面.終了ToolStripMenuItem.PerformClick()
            Assert.False(画面.Visible)
        Finally
            画面.Close()
        End Try

        画面 = メイン画面を開く(設定を残す:=True)
        Try
            Assert.Equal("", 親父(画面).指定ノード(0).行要素リスト(3)._名称)
            画面.ボタン開く5履歴.DropDownItems(0).PerformClick()
            Assert.Equal("型枠", 親父(画面).指定ノード(0).行要素リスト(3)._名称)
            Assert.Equal("型枠", 画面.DGV(11, 3).Value)
        Finally
            画面.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A child-detail row shows its child sheet's total when the file is opened again.
    ''' </summary>
    <Fact>
    Public Sub 開いた見積りの子明細行に子明細の合計が出る()
        Dim 保存 As New 親父クラス
        Dim 上 As ノードクラス = 保存.指定ノード(0)
        上.再配置_行数整理(保存)
        上.属性セット_ビューから(3, 行属性.G親行, 保存)
        上.はじめて親行を開くときノード追加(上.行要素リスト(3), 保存)
        テスト用.行を入力(保存, 保存.指定ノード(上.行要素リスト(3).子明細ID), 3, "鉄筋", "3", "1000")
        保存.現在フォルダフルパス = Path.GetDirectoryName(見積書パス("子明細つき.EBS"))
        保存.現在ファイル名 = "子明細つき.EBS"
        Assert.True(New FSOクラス().現在ファイル保存_親父だけ(保存))

        Program.起動時ファイルパス = 見積書パス("子明細つき.EBS")
        Dim 画面 As _MForm = Nothing
        Try
            画面 = メイン画面を開く()
            Assert.Equal("3,000", 画面.DGV(16, 3).Value)
        Finally
            Program.起動時ファイルパス = ""
            If 画面 IsNot Nothing Then 閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' A file that is not an estimate, a missing file and an unknown extension are each refused
    ''' with a message, and the rows on screen stay.
    ''' </summary>
    <Fact>
    Public Sub 見積りでないファイルは開かずに知らせる()
        Dim 壊れ As String = 見積書パス("壊れ.EBS")
        File.WriteAllText(壊れ, "見積りではない")
        Dim 文書 As String = 見積書パス("メモ.TXT")
        File.WriteAllText(文書, "メモ")
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            行を入力(画面, 親父(画面).指定ノード(0), 3, "鉄筋", "3", "100")
            For Each パス In {壊れ, 文書, 見積書パス("ない.EBS")}
                答えたダイアログ.Clear()
                Dim 結果 As Boolean = True
                ダイアログに答える(Sub() 結果 = 画面.ファイルコマンド_指定ファイルパスを拡張子別に処理(パス), DialogResult.OK)
                Assert.False(結果)
                Assert.Single(答えたダイアログ)
                Assert.Contains(パス, 答えたダイアログ(0))
                Assert.Equal("鉄筋", 親父(画面).指定ノード(0).行要素リスト(3)._名称)
                Assert.DoesNotContain(パス, 親父(画面).ポプリ設定.最近使ったファイルリスト)
            Next
            Assert.True(親父(画面).編集されました)
        Finally
            ダイアログに答える(Sub() 画面.Close(), DialogResult.No)
        End Try
    End Sub

    ''' <summary>
    ''' Closing an edited estimate asks first: Cancel keeps the window, No closes it unsaved.
    ''' </summary>
    <Fact>
    Public Sub 編集した見積りを閉じるときは保存を尋ねる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            行を入力(画面, 親父(画面).指定ノード(0), 3, "型枠", "1", "1")
            答えたダイアログ.Clear()
            ダイアログに答える(Sub() 画面.終了ToolStripMenuItem.PerformClick(), DialogResult.Cancel)
            Assert.Contains("データの変更を保存しますか?", 答えたダイアログ.Single())
            Assert.True(画面.Visible)
            ダイアログに答える(Sub() 画面.Close(), DialogResult.No)
            Assert.False(画面.Visible)
        Finally
            画面.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A cancelled open dialog opens nothing and keeps the estimate.
    ''' </summary>
    <Fact>
    Public Sub 開くダイアログを取り消すと何も変わらない()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 前 As 親父クラス = 親父(画面)
            答えたダイアログ.Clear()
            ダイアログに答える(Sub() 画面.開くToolStripMenuItem.PerformClick(), DialogResult.Cancel)
            Assert.Single(答えたダイアログ)
            Assert.Same(前, 親父(画面))
        Finally
            画面.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A parent row's child detail saved to an .ECS file is read into a blank row of another
    ''' estimate, and opened alone in child mode where Ctrl+S overwrites it.
    ''' </summary>
    <Fact>
    Public Sub 子明細はファイルに保存し取込みと子明細モードで開ける()
        Dim パス As String = Path.Combine(パス_フォルダ_マイドキュ内_子明細保存先(), "基礎.ECS")
        Dim 画面 As _MForm = メイン画面を開く(設定を残す:=True)
        Try
            Dim 親 As 親父クラス = 親父(画面)
            Dim 上 As ノードクラス = 親.指定ノード(0)
            行を入力(画面, 上, 3, "基礎", "1", "0")
            上.行要素リスト(3).属性セット(行属性.G親行, 親, 上)
            上.はじめて親行を開くときノード追加(上.行要素リスト(3), 親)
            Dim 子 As ノードクラス = 親.指定ノード(上.行要素リスト(3).子明細ID)
            行を入力(画面, 子, 3, "掘削", "4", "250")
            画面.DGV.画面更新_表テキスト()

            画面.DGV.ClearSelection()
            画面.DGV.Rows(4).Selected = True
            答えたダイアログ.Clear()
            ダイアログに答える(Sub() キー(画面, Keys.Control Or Keys.A), DialogResult.OK)
            Assert.Contains("子明細のある親行を一行選択", 答えたダイアログ.Single())

            Assert.True(画面.子明細保存実行(パス, 子.ノードID))
            画面.DGV.ClearSelection()
            画面.DGV.Rows(6).Selected = True
            画面.DGV.行コマンド_保存明細書を読込挿入_ファイルパス指定で実行(パス, 6, 0)
            Dim 取込 As ノードクラス = 親.指定ノード(上.行要素リスト(6).子明細ID)
            Assert.Equal("掘削", 取込.行要素リスト(3)._名称)
            Assert.Equal(1000L, 取込.起動時処理_合計フル更新(0, 親))
        Finally
            ダイアログに答える(Sub() 画面.Close(), DialogResult.No)
        End Try

        画面 = メイン画面を開く(設定を残す:=True)
        Try
            Assert.False(画面.ボタン保存3子明細上書保存.Enabled)
            Assert.True(画面.ファイルコマンド_指定ファイルパスを拡張子別に処理(パス))
            Assert.True(画面.ボタン保存3子明細上書保存.Enabled)
            Assert.Equal(パス, 画面.Text)
            Assert.Equal("掘削", 画面.DGV(11, 3).Value)
            行を入力(画面, 画面.DGV.参現在ノード, 4, "埋戻し", "1", "50")
            答えたダイアログ.Clear()
            ダイアログに答える(Sub() キー(画面, Keys.Control Or Keys.S), DialogResult.OK)
            Assert.Contains("子明細ファイルを上書き保存しました。", 答えたダイアログ.Single())
            Dim 読込 As New List(Of ノードクラス)
            Assert.True(New FSOクラス().既存ファイル開く_子明細ファイル(パス, 読込))
            Assert.Equal("埋戻し", 読込(0).行要素リスト(4)._名称)
        Finally
            画面.Close()
            共有メモリ.子明細起動です = False
        End Try
    End Sub

    ''' <summary>
    ''' The report layout made the default and the autosave interval chosen in the menu come back
    ''' in the next window.
    ''' </summary>
    <Fact>
    Public Sub 規定の帳票設定と動作設定は次の起動で戻る()
        Dim 画面 As _MForm = メイン画面を開く(設定を残す:=True)
        Try
            親父(画面).アプリ設定.帳票設定_画面_名称幅 = 300
            ダイアログに答える(Sub() 画面.現在の帳票レイアウトを規定値にするToolStripMenuItem.PerformClick(), DialogResult.Yes, DialogResult.OK)
            ダイアログに答える(Sub() 画面.B自動保存30.PerformClick(), DialogResult.OK)
            Assert.True(画面.B自動保存30.Checked)
            Assert.True(File.Exists(パス_ファイルパス_デフォルトアプリ設定()))
        Finally
            画面.Close()
        End Try

        画面 = メイン画面を開く(設定を残す:=True)
        Try
            Assert.Equal(300, 親父(画面).アプリ設定.帳票設定_画面_名称幅)
            Assert.Equal(30, 親父(画面).ポプリ設定.動作設定_自動保存間隔)
            Assert.True(画面.B自動保存30.Checked)
        Finally
            画面.設定初期化ファイル削除()
            画面.Close()
            画面.設定初期化ファイル削除()
        End Try
    End Sub

    ''' <summary>
    ''' Once the interval has passed, the next change of sheet writes the backup, and the one after
    ''' that is due an interval later; an opened file is copied to the backup folder first.
    ''' </summary>
    ''' <summary>
    ''' A save as that cannot be written (the name is longer than the file system takes) says so
    ''' and leaves the estimate's file, title and recent list as they were.
    ''' </summary>
    <Fact>
    Public Sub 書けなかった名前を付けて保存は元のファイルのまま()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            行を入力(画面, 親父(画面).指定ノード(0), 3, "型枠", "2", "1500")
            Dim タイマー As New Timer With {.Interval = 50}
            AddHandler タイマー.Tick,
                Sub()
                    Dim 窓 As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                    If 窓 Is Nothing Then Return
                    タイマー.Stop()
                    窓.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "無題").Text = New String("長"c, 100) & ".EBS"
                    窓.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                End Sub
            タイマー.Start()
            画面.ボタン保存2名前を付けて保存.PerformClick()
            タイマー.Dispose()

            Assert.Equal("見積り書を保存できませんでした", 画面.LBコマンド.Text)
            Assert.Equal("無題", 画面.Text)
            Assert.Equal("無題.EBS", 親父(画面).現在ファイル名)
            Assert.Empty(親父(画面).ポプリ設定.最近使ったファイルリスト)
            Assert.True(親父(画面).編集されました)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 自動保存と起動時バックアップはバックアップフォルダに書く()
        Dim バックアップ As String = パス_フォルダ_マイドキュ内バックアップ()
        Dim 自動 As String = Path.Combine(バックアップ, "自動保存_無題.EBS")
        File.Delete(自動)
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            行を入力(画面, 親父(画面).指定ノード(0), 3, "型枠", "2", "1500")
            共有メモリ.無保存警告時間 = Date.Now.AddMinutes(-1)
            画面.DGV.ノード開閉_ノード切替スイッチ_ID指定(0)
            Assert.True(File.Exists(自動))
            Dim 読込 As 親父クラス = Nothing
            Assert.True(New FSOクラス().既存ファイル開く_親父ファイル(自動, 読込))
            Assert.Equal("型枠", 読込.指定ノード(0).行要素リスト(3)._名称)
            Assert.True(共有メモリ.無保存警告時間 > Date.Now.AddMinutes(共有メモリ.自動保存間隔 - 1))

            Dim パス As String = 見積書パス("バックアップ元.EBS")
            親父(画面).現在フォルダフルパス = Path.GetDirectoryName(パス) & Path.DirectorySeparatorChar
            親父(画面).現在ファイル名 = Path.GetFileName(パス)
            キー(画面, Keys.Control Or Keys.S)
            Assert.True(画面.ファイルコマンド_指定ファイルパスを拡張子別に処理(パス))
            Assert.NotEmpty(Directory.GetFiles(バックアップ, "*_起動時バックアップ_バックアップ元.EBS"))
            ' From 60 minutes to 10, the next autosave is due within 10 minutes.
            ダイアログに答える(Sub() 画面.B自動保存60.PerformClick(), DialogResult.OK)
            ダイアログに答える(Sub() 画面.B自動保存10.PerformClick(), DialogResult.OK)
            Assert.True(共有メモリ.無保存警告時間 < Date.Now.AddMinutes(11))
        Finally
            画面.Close()
        End Try
    End Sub

End Class
