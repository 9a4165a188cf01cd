''' <summary>
''' The data tools as the main window opens them: re-layout, rate multiplication, search, replace,
''' sticky-note search, the Excel-paste format and the estimate ⇔ budget copy.
''' </summary>
Public Class データTests

    ''' <summary>
    ''' Types a detail row (name, quantity, unit price) into the shown sheet.
    ''' </summary>
    Private Shared Sub 明細を入力(画面 As _MForm, 行 As Integer, 名称 As String, 数量 As String, 単価 As String)
        セルに入力(画面, 11, 行, 名称)
        セルに入力(画面, 親父(画面)._数量列0, 行, 数量)
        セルに入力(画面, 15, 行, 単価)
    End Sub

    ''' <summary>
    ''' Single throws unless exactly one search form is open, which is why each test closes the form
    ''' it used.
    ''' </summary>
    Private Shared Function 検索フォーム() As 検索フォームクラス
        Return Application.OpenForms.OfType(Of 検索フォームクラス).Single()
    End Function

    ''' <summary>
    ''' The shown sheet gets a child-detail row at row 5 with one typed row, and the top sheet is shown
    ''' again; returns the child's node ID.
    ''' </summary>
    Private Shared Function 子明細に型枠を入力(画面 As _MForm) As Integer
        セルに入力(画面, 11, 5, "基礎工事")
        画面.DGV.CurrentCell = 画面.DGV(11, 5)
        画面.DGV.行コマンド_属性変更(行属性.G親行)
        画面.DGV.CurrentCell = 画面.DGV(11, 5)
        キー(画面, Keys.Control Or Keys.Down)
        ' Read after Ctrl+Down on the new parent row, which the test expects to have opened that
        ' row's child sheet.
        Dim 子ID As Integer = 画面.DGV.現在ノードID
        明細を入力(画面, 3, "型枠", "2", "1500")
        キー(画面, Keys.Control Or Keys.Up)
        ' Ctrl+Up has returned to the top sheet, so each caller starts from there with the child
        ' ID in hand.
        Return 子ID
    End Function

    <Fact>
    Public Sub 検索で子明細の文字が見つかり明細と行が出てその行に移る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 子ID As Integer = 子明細に型枠を入力(画面)
            画面.検索ToolStripMenuItem1.PerformClick()
            Dim 検索 As 検索フォームクラス = 検索フォーム()
            検索.TB検索1.Text = "型枠"
            検索.R1.Checked = True
            検索.Button1.PerformClick()

            ' One hit, listed under the parent row's name. Grid row index 3 is shown as 4行, and
            ' the grid has moved into the child sheet at that row.
            Assert.Equal(1, 検索.LV1.Items.Count)
            Assert.Equal("基礎工事", 検索.LV1.Items(0).Text)
            Assert.Equal("4行", 検索.LV1.Items(0).SubItems(1).Text)
            Assert.Equal(子ID, 画面.DGV.現在ノードID)
            Assert.Equal(3, 画面.DGV.CurrentCell.RowIndex)
            検索.Close()
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 置換で子明細の文字が置き換わる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            ' Ctrl+G opens the same form class as search. Button1 searches first, then Button4
            ' replaces, with its confirmation answered Yes.
            Dim 子ID As Integer = 子明細に型枠を入力(画面)
            キー(画面, Keys.Control Or Keys.G)
            Dim 置換 As 検索フォームクラス = 検索フォーム()
            置換.TB検索1.Text = "型枠"
            置換.TB置換.Text = "鋼製型枠"
            置換.R1.Checked = True
            置換.Button1.PerformClick()
            ダイアログに答える(Sub() 置換.Button4.PerformClick(), DialogResult.Yes)

            ' Both the model row and the redrawn grid show the replaced text in the child sheet.
            Assert.Equal("鋼製型枠", 親父(画面).指定ノード(子ID).行要素リスト(3)._名称)
            Assert.Equal("鋼製型枠", 画面.DGV(11, 3).Value)
            置換.Close()
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub ふせん検索でふせんの付いた行が出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            明細を入力(画面, 4, "型枠", "2", "1500")
            画面.DGV.CurrentCell = 画面.DGV(11, 4)
            画面.DGV.行コマンド_ふせんセット(3)
            画面.消ToolStripButton3.PerformClick()
            Dim ふせん As 検索フォームクラス = 検索フォーム()
            ふせん.Button6.PerformClick()

            Assert.Equal(1, ふせん.LV1.Items.Count)
            ' The note was set on grid row 4, which is listed as 5行, the same one-based numbering
            ' as the search list.
            Assert.Equal("5行", ふせん.LV1.Items(0).SubItems(1).Text)
            ふせん.Close()
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 検索文字が空なら検索しない()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            キー(画面, Keys.Control Or Keys.F)
            Dim 検索 As 検索フォームクラス = 検索フォーム()
            ダイアログに答える(Sub() 検索.Button1.PerformClick(), DialogResult.OK)
            ' With empty search text the test expects a message and no results.
            Assert.Contains("検索文字列が入力されていません", 答えたダイアログ.Last())
            Assert.Equal(0, 検索.LV1.Items.Count)
            検索.Close()
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 率掛けで90パーセントにすると金額と合計が変わる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            明細を入力(画面, 3, "型枠", "2", "1500")
            ダイアログを操作(Of 掛け率処理フォームクラス)(Sub() 画面.TM掛け率処理.PerformClick(),
                Sub(率掛け)
                    ' 2 × 1500 = 3000 is shown with a full-width space after it. At 90 % the
                    ' amount becomes 2700, both in column 16 and in the node total.
                    Assert.Equal("見積 3,000　", 率掛け.T現在金額左.Text)
                    率掛け.T比率左.Value = 90
                    率掛け.Button1.PerformClick()
                End Sub)

            Assert.Equal("2,700", 画面.DGV(16, 3).FormattedValue)
            Assert.Equal(2700L, 画面.DGV.参現在ノード._ノード合計_フル計算ではない(0, 親父(画面)))
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 率掛けの目標金額が数値でないか比率が範囲外なら実行しない()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            明細を入力(画面, 3, "型枠", "2", "1500")
            答えたダイアログ.Clear()
            ダイアログを操作(Of 掛け率処理フォームクラス)(Sub() 画面.消ToolStripButton5.PerformClick(),
                Sub(率掛け)
                    率掛け.T目標金額右.Text = "abc"
                    率掛け.Button3.PerformClick()
                    率掛け.T目標金額右.Text = "3000000"
                    率掛け.Button3.PerformClick()
                    ' The budget of the row is 0.
                    率掛け.R右から右.Checked = True
                    率掛け.T目標金額右.Text = "1000"
                    率掛け.Button3.PerformClick()
                End Sub)
            ' The list was cleared first, so it must hold exactly these three messages in order.
            ' "abc" is not a number. A target of 3,000,000 against 3,000 is 100000 %, outside 1 to
            ' 10000 %. The budget side of the row is 0. The amount stays 3,000 throughout.
            Assert.Equal({"数値ではありません", "変換比率は1～10000％になるようにしてください", "元の金額が0なので比率を計算できません"}, 答えたダイアログ)
            Assert.Equal("3,000", 画面.DGV(16, 3).FormattedValue)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 再配置で空行が詰まり合計行が設定の位置に来る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 頁行数 As Integer = 親父(画面).アプリ設定.帳票設定_頁行数
            明細を入力(画面, 3, "型枠", "2", "1500")
            明細を入力(画面, 8, "鉄筋", "1", "100")
            ' Each case is a menu entry, whether one blank row follows the total, and the expected
            ' total row. With a 30-row page, for example, the total lands at index 29 with no
            ' blank row and at 28 with one.
            For Each 場合 In {(画面.消ToolStripButton16, False, 頁行数 - 1), (画面.再配置ToolStripMenuItem, True, 頁行数 - 2)}
                ダイアログを操作(Of 再配置フォームクラス)(Sub() 場合.Item1.PerformClick(),
                    Sub(再配置)
                        再配置.Ch最上位並べ替えない.Checked = False
                        再配置.R範囲3.Checked = True
                        再配置.R合計後余白1.Checked = 場合.Item2
                        再配置.R合計後余白0.Checked = Not 場合.Item2
                        再配置.Button2.PerformClick()
                    End Sub)

                Dim 行 As List(Of 行要素クラス) = 画面.DGV.参現在ノード.行要素リスト
                Dim 型枠 As Integer = 行.FindIndex(Function(r) r._名称 = "型枠")
                ' The blank rows between rows 3 and 8 are closed up, so 鉄筋 directly follows 型枠.
                Assert.Equal("鉄筋", 行(型枠 + 1)._名称)
                Assert.Equal(場合.Item3, 行.FindIndex(Function(r) r.パブ行属性 = 行属性.L合計))
            Next
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub エクセル貼付の設定で選んだ列がエクセル貼付に使われる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            ' Three tab-separated fields. 型枠 is the third, which is why 3 is entered in the name
            ' field below.
            Clipboard.SetText("A1" & vbTab & "2" & vbTab & "型枠")
            Dim 指定行 As Decimal = 0
            ' The stored chosen row is the second of one pasted row.
            親父(画面).ポプリ設定.オプション貼付_貼付行数 = 1
            親父(画面).ポプリ設定.オプション貼付_貼付指定行idx = 1
            ダイアログを操作(Of オプション貼付設定フォームクラス)(Sub() 画面.オプション貼付の設定ToolStripMenuItem1.PerformClick(),
                Sub(設定)
                    指定行 = 設定.N行指定.Value
                    ' OnCellMouseDown is protected, so reflection delivers a left press on cell
                    ' (1, 0) of the settings form's grid.
                    Dim 押す = GetType(DataGridView).GetMethod("OnCellMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    押す.Invoke(設定.DGV, {New DataGridViewCellMouseEventArgs(1, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
                    設定.N名称.Value = 3
                    設定.Button1.PerformClick()
                End Sub)
            Assert.Equal(1D, 指定行)
            ' The field entered as 3 is stored as index 2.
            Assert.Equal(2, 親父(画面).ポプリ設定.オプション貼付_名称idx)

            画面.DGV.CurrentCell = 画面.DGV(10, 3)
            ダイアログに答える(Sub() 画面.DGV.表コマンド_セル貼り付け(4), DialogResult.Yes)
            Assert.Equal("型枠", 画面.DGV.参現在ノード.行要素リスト(3)._名称)
        Finally
            閉じる(画面)
        End Try
    End Sub

    <Fact>
    Public Sub 見積から予算にコピーすると予算欄に同じ金額が出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            明細を入力(画面, 3, "型枠", "2", "1500")
            ダイアログを操作(Of 数値単価交換フォーム)(Sub() 画面.サブ明細にコピーToolStripMenuItem.PerformClick(),
                Sub(交換)
                    交換.R方向右.Checked = True
                    交換.R範囲全.Checked = True
                    交換.Button1.PerformClick()
                End Sub)
            ' The estimate amount of 2 × 1500 = 3000 appears in column 21 after copying to the
            ' right over the whole range.
            Assert.Equal("3,000", 画面.DGV(21, 3).FormattedValue)
        Finally
            閉じる(画面)
        End Try
    End Sub

End Class
