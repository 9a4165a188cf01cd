''' <summary>
''' Cell editing from the main window: clipboard, copy from above, sticky notes, cell formats, the
''' child-detail output setting and the unit picker, through the menus and keys the window joins.
''' </summary>
Public Class セル編集Tests

    ''' <summary>
    ''' Reads the model row behind a grid row index, taken from whichever node the grid currently
    ''' shows, so the same index reads a different sheet once the grid has switched nodes.
    ''' </summary>
    Private Shared Function 行(画面 As _MForm, 行idx As Integer) As 行要素クラス
        Return 画面.DGV.参現在ノード.行要素リスト(行idx)
    End Function

    ''' <summary>
    ''' Writes straight into the model as a hand edit, bypassing the grid's key handling, then
    ''' redraws the grid text so that grid cell values match the model. The row comes before the
    ''' column here, the reverse of セル選択.
    ''' </summary>
    Private Shared Sub 入力(画面 As _MForm, 行idx As Integer, 列 As Integer, 文字 As String)
        画面.DGV.参現在ノード.セルデータ更新_手入力でセル変更(行idx, 列, 文字, 親父(画面))
        画面.DGV.画面更新_表テキスト(True)
    End Sub

    ''' <summary>
    ''' Clears the selection first so that exactly one cell is selected. The last test shows that a
    ''' current cell with no selection does not take typed text.
    ''' </summary>
    Private Shared Sub セル選択(画面 As _MForm, 列 As Integer, 行idx As Integer)
        画面.DGV.ClearSelection()
        画面.DGV.CurrentCell = 画面.DGV(列, 行idx)
        画面.DGV.CurrentCell.Selected = True
    End Sub

    <Fact>
    Public Sub エクセルの文字をCtrl_Vで二行に貼る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            ' Excel-style text: a tab between columns and CRLF between rows, with one quoted field
            ' holding a bare LF. The test expects that LF to come back as CRLF inside row 3's 仕様.
            ' The second line's fields land in columns 11 and 12 of row 4, which is also marked
            ' D文字行.
            Clipboard.SetText("杭" & vbTab & """長さ" & vbLf & "10m""" & vbCrLf & "鋼管" & vbTab & "φ100" & vbCrLf)
            セル選択(画面, 11, 3)
            キー(画面, Keys.Control Or Keys.V)

            Assert.Equal("杭", 行(画面, 3)._名称)
            Assert.Equal("長さ" & vbCrLf & "10m", 行(画面, 3)._仕様)
            Assert.Equal("鋼管", 行(画面, 4)._名称)
            Assert.Equal("φ100", 画面.DGV(12, 4).Value)
            Assert.Equal(行属性.D文字行, 行(画面, 4).パブ行属性)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub Ctrl_Dは二行を一つのセルにまとめて貼る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            ' The test expects the first two lines to be joined with CRLF into row 3. The third
            ' line keeps its trailing CRLF in row 4.
            Clipboard.SetText("杭" & vbCrLf & "鋼管" & vbCrLf & "型枠" & vbCrLf)
            セル選択(画面, 11, 3)
            キー(画面, Keys.Control Or Keys.D)

            Assert.Equal("杭" & vbCrLf & "鋼管", 行(画面, 3)._名称)
            Assert.Equal("型枠" & vbCrLf, 行(画面, 4)._名称)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub Ctrl_Bは記号列からだけ設定の列に振り分けて貼る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            ' A single row of six fields. Ctrl+B on column 11 is refused with a message and pastes
            ' nothing. The menu item used from column 10 spreads the fields by the stored column
            ' setting, giving 3 × 1,200 = 3600 as the sheet total.
            Clipboard.SetText("A1" & vbTab & "杭" & vbTab & "φ100" & vbTab & "3" & vbTab & "本" & vbTab & "1,200" & vbCrLf)
            セル選択(画面, 11, 3)
            ダイアログに答える(Sub() キー(画面, Keys.Control Or Keys.B), DialogResult.OK)
            Assert.Contains("記号列に貼り付け", 答えたダイアログ.Last())
            Assert.Equal("", 行(画面, 3)._名称)

            セル選択(画面, 10, 3)
            画面.ToolStripMenuItem1.PerformClick()
            Dim 貼った行 As 行要素クラス = 行(画面, 3)
            Assert.Equal("杭", 貼った行._名称)
            Assert.Equal("本", 貼った行._単位(0))
            Assert.Equal(3600L, 親父(画面).起動時処理合計フル更新(0))

            ' The quantity is taken from the chosen second row, which a one-row paste lacks.
            親父(画面).ポプリ設定.オプション貼付_貼付フラグ = オプション貼付_行設定.行指定
            親父(画面).ポプリ設定.オプション貼付_貼付指定行idx = 1
            セル選択(画面, 10, 4)
            画面.ToolStripMenuItem1.PerformClick()
            Assert.Equal("杭", 行(画面, 4)._名称)
            ' The total stays 3600, so the second paste added no amount to row 4 even though its
            ' name was filled.
            Assert.Equal(3600L, 親父(画面).起動時処理合計フル更新(0))
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub コピーメニューでセルの文字がクリップボードに入りDeleteで消える()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            入力(画面, 3, 11, "型枠")
            セル選択(画面, 11, 3)
            画面.コピーToolStripMenuItem1.PerformClick()
            ' TrimEnd lets the copied text carry a trailing line break.
            Assert.Equal("型枠", Clipboard.GetText().TrimEnd())

            セル選択(画面, 11, 3)
            キー(画面, Keys.Delete)
            Assert.Equal("", 行(画面, 3)._名称)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub F3は上の一番近い文字をコピーする()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            入力(画面, 3, 11, "型枠")
            セル選択(画面, 11, 5)
            キー(画面, Keys.F3)
            ' Row 4 is empty, so the nearest text above row 5 is in row 3.
            Assert.Equal("型枠", 行(画面, 5)._名称)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub F4は空白行にだけ直上の行をコピーする()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            入力(画面, 3, 11, "型枠")
            入力(画面, 3, 15, "1500")
            入力(画面, 5, 11, "鉄筋")
            セル選択(画面, 11, 5)
            ダイアログに答える(Sub() キー(画面, Keys.F4), DialogResult.OK)
            ' Row 5 already holds 鉄筋, so F4 is refused and the row is unchanged. Row 4 is blank,
            ' so the menu command copies row 3 into it as a normal row.
            Assert.Contains("空白行で実行してください", 答えたダイアログ.Last())
            Assert.Equal("鉄筋", 行(画面, 5)._名称)

            セル選択(画面, 11, 4)
            画面.直上行のコピーToolStripMenuItem.PerformClick()
            Assert.Equal("型枠", 行(画面, 4)._名称)
            Assert.Equal(行属性.E通常行, 行(画面, 4).パブ行属性)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub ふせん3を付けて外す()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            入力(画面, 3, 11, "型枠")
            セル選択(画面, 11, 3)
            画面.ふせんToolStripMenuItem.PerformClick()
            Assert.True(画面.CMSふせん.Visible)
            ' The menu item's caption comes from entry 3 of the stored note texts. Clicking it
            ' stores 3 in the row and marks the estimate edited, and Fメモ0 later resets it to 0.
            Assert.Equal(親父(画面).ポプリ設定.文字列リスト_ふせん(3), 画面.Fメモ3.Text)
            画面.Fメモ3.PerformClick()
            Assert.Equal(3, 行(画面, 3).ふせん1から8)
            Assert.True(親父(画面).編集されました)

            セル選択(画面, 11, 3)
            画面.Fメモ0.PerformClick()
            Assert.Equal(0, 行(画面, 3).ふせん1から8)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 出力しないにした子明細は印刷順から外れる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 見積 As 親父クラス = 親父(画面)
            入力(画面, 3, 11, "基礎工事")
            行(画面, 3).属性セット(行属性.G親行, 見積, 画面.DGV.参現在ノード)
            画面.DGV.参現在ノード.はじめて親行を開くときノード追加(行(画面, 3), 見積)
            ' The child node is looked up by the ID the parent row received. Its rows are laid out
            ' before row 3 is written.
            Dim 子 As ノードクラス = 見積.指定ノード(行(画面, 3).子明細ID)
            子.再配置_行数整理(見積)
            子.セルデータ更新_手入力でセル変更(3, 11, "型枠", 見積)
            子.セルデータ更新_手入力でセル変更(3, 15, "1500", 見積)
            画面.DGV.画面更新_表テキスト(True)
            ' Kept as a function so that each call rebuilds the order after the setting changes,
            ' rather than reusing a list taken before the change.
            Dim 印刷順 = Function() 見積.対象ノード順リスト(0, 宣言.別紙明細は.通常と別紙全部, 宣言.処理範囲.最上位以下全て, True)
            Assert.Contains(子, 印刷順())
            見積.編集されました = False

            セル選択(画面, 11, 3)
            画面.TMI別紙_出力しない.PerformClick()
            Assert.Equal(宣言.子明細出力設定.出力しない, 子.子明細出力設定)
            Assert.DoesNotContain(子, 印刷順())
            Assert.True(見積.編集されました)

            セル選択(画面, 11, 3)
            画面.TMI別紙_別紙.PerformClick()
            ' After switching to a separate sheet, the parent row's attribute text reads 別子▼.
            Assert.Equal("別子▼", 画面.DGV.参現在ノード.行属性文字(3, 見積))
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 明朝体の書式が行に残り表に出て保存しても消えない()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            入力(画面, 3, 11, "型枠")
            セル選択(画面, 11, 3)
            画面.ToolStripButton12.PerformClick()
            Assert.True(画面.CMSセルの書式.Visible)
            画面.明朝体ToolStripMenuItem.PerformClick()

            ' Assert.Single fails unless exactly one format entry exists, and returns that entry.
            ' It must record the Mincho font and the name column.
            Dim 書式 As セル書式クラス = Assert.Single(行(画面, 3).セル書式リストくん.実体書式リスト)
            Assert.Equal(宣言.フォント定義番号.明朝体, 書式.フォント番号)
            Assert.Equal(宣言.列種別.名称, 書式.列種)
            ' The grid cell shows the font taken from the screen Mincho setting.
            Assert.Equal(親父(画面).アプリ設定.フォント_画面明朝.Name, 画面.DGV(11, 3).Style.Font.Name)

            Dim 見積 As 親父クラス = 親父(画面)
            見積.現在フォルダフルパス = 宣言.パス_フォルダ_マイドキュ内_見積書保存先()
            見積.現在ファイル名 = "書式.EBS"
            Dim ファイル As New FSOクラス
            ' Saves only the estimate to the documents folder. Reading it back into a new object
            ' proves the format entry survives the file.
            Assert.True(ファイル.現在ファイル保存_親父だけ(見積))
            Dim 読んだ As 親父クラス = Nothing
            Assert.True(ファイル.既存ファイル開く_親父ファイル(見積.現在ファイルフルパス, 読んだ))
            Assert.Equal(宣言.フォント定義番号.明朝体, 読んだ.指定ノード(0).行要素リスト(3).セル書式リストくん.実体書式リスト(0).フォント番号)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 文字の色は色を選んだときだけ付き書式の取消で消える()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            入力(画面, 3, 11, "型枠")
            セル選択(画面, 11, 3)
            ダイアログに答える(Sub() 画面.文字の色ToolStripMenuItem.PerformClick(), DialogResult.Cancel)
            ' Cancelling the colour dialog leaves no format entry. Answering OK adds exactly one
            ' entry for text colour.
            Assert.Empty(行(画面, 3).セル書式リストくん.実体書式リスト)

            セル選択(画面, 11, 3)
            ダイアログに答える(Sub() 画面.文字の色ToolStripMenuItem.PerformClick(), DialogResult.OK)
            Assert.Equal(宣言.書式要素.文字色, Assert.Single(行(画面, 3).セル書式リストくん.実体書式リスト).項目)

            セル選択(画面, 11, 3)
            画面.TMI結合.PerformClick()
            Assert.True(行(画面, 3).名称と仕様を連結する)

            セル選択(画面, 11, 3)
            画面.TMI書式取消.PerformClick()
            ' Clearing formats leaves the list as Nothing rather than empty, and also drops the
            ' joined name-and-spec flag set just before.
            Assert.Null(行(画面, 3).セル書式リストくん)
            Assert.False(行(画面, 3).名称と仕様を連結する)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 単位セルの右クリックで選んだ単位が入る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            入力(画面, 3, 11, "型枠")
            入力(画面, 3, 15, "1500")
            Dim 単位列 As Integer = 親父(画面)._単位列0
            ' Polls every 50 ms for the unit picker. The choice has to be made while the
            ' right-click call below is still running, because the timer is disposed right after
            ' that call and the asserts follow.
            Dim 選ぶ As New Timer With {.Interval = 50}
            AddHandler 選ぶ.Tick,
                Sub()
                    Dim 単位くん As _単位フォーム = 画面.プラ単位くん
                    ' Stops on the first visible picker so the choice is made only once.
                    If 単位くん Is Nothing OrElse Not 単位くん.Visible Then Exit Sub
                    選ぶ.Stop()
                    単位くん.単位リスト.SelectedItem = "m2"
                    ' OnClick is protected, so it is reached by reflection to raise the list's
                    ' Click as a mouse click would.
                    GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(単位くん.単位リスト, {EventArgs.Empty})
                End Sub
            選ぶ.Start()
            画面.DGV.dgv_CellMouseClick(画面.DGV, New DataGridViewCellMouseEventArgs(単位列, 3, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
            選ぶ.Dispose()

            ' After the choice the picker is hidden, and m2 sits in both the model row and the
            ' grid cell.
            Assert.False(画面.プラ単位くん.Visible)
            Assert.Equal("m2", 行(画面, 3)._単位(0))
            Assert.Equal("m2", 画面.DGV(単位列, 3).Value)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 選択の無いセルに打った文字は行に入らない()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            ' A refresh clears the selection and leaves the current cell.
            画面.DGV.CurrentCell = 画面.DGV(11, 3)
            画面.DGV.ClearSelection()
            キー(画面, Keys.A)
            画面.DGV.CurrentCell.Value = "型枠"
            ' The key and the value set on the cell are both expected to leave the grid cell and
            ' the model row empty.
            Assert.Equal("", 画面.DGV(11, 3).Value)
            Assert.Equal("", 行(画面, 3)._名称)
        Finally
            閉じる(画面)
        End Try
    End Sub

End Class
