''' <summary>
''' The 設定 and ヘルプ menus: the other settings, the note and unit texts, the cell input type,
''' the reset and the user information, as the main window joins them.
''' </summary>
Public Class 設定Tests

    ''' <summary>
    ''' The saved files as they were before the test, so that the test leaves them so.
    ''' </summary>
    Private Shared Function 設定ファイル() As Dictionary(Of String, Byte())
        ' Each path maps to its bytes, or to Nothing when the file did not exist, so restoring can
        ' delete files the test created.
        Dim 元 As New Dictionary(Of String, Byte())
        For Each パス As String In {パス_ファイル_自動保存ファイルパス_ポプリ設定(), パス_ファイルパス_デフォルトアプリ設定(), パス_ファイルファイルパス_デフォルト表紙設定(), 標準.パス_ファイル_アプリ設定保存先２()}
            元(パス) = If(IO.File.Exists(パス), IO.File.ReadAllBytes(パス), Nothing)
        Next
        Return 元
    End Function

    Private Shared Sub 設定ファイルを戻す(元 As Dictionary(Of String, Byte()))
        For Each 組 In 元
            ' Nothing means the file was absent before, so it is deleted; otherwise the old bytes
            ' are written back.
            If 組.Value Is Nothing Then IO.File.Delete(組.Key) Else IO.File.WriteAllBytes(組.Key, 組.Value)
        Next
    End Sub

    ''' <summary>
    ''' Changes made with OK in the other-settings dialog persist across a close and a new start. A
    ''' later Cancel leaves them unchanged.
    ''' </summary>
    <Fact>
    Public Sub その他の設定の変更は保存され次の起動でも読まれる()
        Dim 元 = 設定ファイル()
        Dim 画面 As _MForm = メイン画面を開く(設定を残す:=True)
        Try
            ダイアログを操作(Of その他設定フォーム)(Sub() 画面.ToolStripMenuItem2.PerformClick(),
                Sub(f)
                    f.ChIME自動切替.Checked = False
                    f.Cb丸め方法.SelectedIndex = 四則演算.切り捨て
                    f.N単位マスター行高.Value = 45
                    f.DialogResult = DialogResult.OK
                End Sub)
            Assert.False(親父(画面).ポプリ設定.動作設定_IME自動切替します)
            閉じる(画面)

            画面 = メイン画面を開く(設定を残す:=True)
            Dim 設定 As ポプリ動作設定クラス = 親父(画面).ポプリ設定
            Assert.False(設定.動作設定_IME自動切替します)
            Assert.Equal(四則演算.切り捨て, 設定.計算設定_丸め方法)
            Assert.Equal(45, 設定.画面設定_単位マスター行高)
            Assert.True(設定.バックアップする_起動時)

            ' Cancel keeps the settings as they were.
            ダイアログを操作(Of その他設定フォーム)(Sub() 画面.ToolStripMenuItem2.PerformClick(),
                Sub(f)
                    f.ChIME自動切替.Checked = True
                    f.DialogResult = DialogResult.Cancel
                End Sub)
            Assert.False(親父(画面).ポプリ設定.動作設定_IME自動切替します)
        Finally
            閉じる(画面)
            設定ファイルを戻す(元)
        End Try
    End Sub

    ''' <summary>
    ''' Row 2 of the dialog maps to note-text index 3, shown on Fメモ3. The new text persists across a
    ''' restart.
    ''' </summary>
    <Fact>
    Public Sub ふせんの文字設定でふせんメニューの文字が変わり次の起動でも出る()
        Dim 元 = 設定ファイル()
        Dim 画面 As _MForm = メイン画面を開く(設定を残す:=True)
        Try
            Assert.Equal("保留", 画面.Fメモ2.Text)
            ダイアログを操作(Of 文字列リスト編集フォーム)(Sub() 画面.ふせんの文字設定ToolStripMenuItem.PerformClick(),
                Sub(f)
                    ' The dialog lists eight note texts.
                    Assert.Equal(8, f.表.RowCount)
                    f.表.Rows(2).Cells(0).Value = "値引交渉"
                    f.DialogResult = DialogResult.OK
                End Sub)
            Assert.Equal("値引交渉", 親父(画面).ポプリ設定.文字列リスト_ふせん(3))
            Assert.Equal("値引交渉", 画面.Fメモ3.Text)
            閉じる(画面)

            画面 = メイン画面を開く(設定を残す:=True)
            Assert.Equal("値引交渉", 画面.Fメモ3.Text)
        Finally
            閉じる(画面)
            設定ファイルを戻す(元)
        End Try
    End Sub

    ''' <summary>
    ''' Row 31 of the dialog maps to unit-master index 31 without changing the list's length. Typing
    ''' 31 into the unit column of row 3 then puts that text in the row's unit.
    ''' </summary>
    <Fact>
    Public Sub 単価フォームの文字設定で単位マスターが変わり番号入力で出る()
        Dim 元 = 設定ファイル()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 件数 As Integer = 親父(画面).ポプリ設定.文字列リスト_単位マスター.Count
            ダイアログを操作(Of 文字列リスト編集フォーム)(Sub() 画面.単価マスターの文字設定ToolStripMenuItem.PerformClick(),
                Sub(f)
                    f.表.Rows(31).Cells(0).Value = "坪"
                    f.DialogResult = DialogResult.OK
                End Sub)
            Dim 親 As 親父クラス = 親父(画面)
            Assert.Equal("坪", 親.ポプリ設定.文字列リスト_単位マスター(31))
            Assert.Equal(件数, 親.ポプリ設定.文字列リスト_単位マスター.Count)

            Dim ノード As ノードクラス = 親.指定ノード(0)
            ノード.セルデータ更新_手入力でセル変更(3, 親._単位列0, "31", 親)
            Assert.Equal("坪", ノード.行要素リスト(3)._単位(0))
        Finally
            閉じる(画面)
            設定ファイルを戻す(元)
        End Try
    End Sub

    ''' <summary>
    ''' Type A is on at start. Under type B, BeginEdit edits in the cell and opens no dialog; under
    ''' type A it opens a cell box, and closing that box leaves the grid out of edit mode. Finally
    ''' resets the shared flag for later tests.
    ''' </summary>
    <Fact>
    Public Sub セルの入力モードBはセルに直接入力しAはポップアップで入力する()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Assert.True(画面.タイプAToolStripMenuItem.Checked)
            画面.タイプBToolStripMenuItem.PerformClick()
            Assert.True(共有メモリ.新セルモード)
            Assert.True(画面.タイプBToolStripMenuItem.Checked)
            Assert.False(画面.タイプAToolStripMenuItem.Checked)
            画面.DGV.CurrentCell = 画面.DGV(11, 3)
            Dim 件数 As Integer = 答えたダイアログ.Count
            ダイアログに答える(Sub() Assert.True(画面.DGV.BeginEdit(True)), DialogResult.Cancel)
            Assert.Equal(件数, 答えたダイアログ.Count)
            Assert.True(画面.DGV.IsCurrentCellInEditMode)
            画面.DGV.CancelEdit()
            画面.DGV.EndEdit()

            画面.タイプAToolStripMenuItem.PerformClick()
            Assert.False(共有メモリ.新セルモード)
            Assert.True(画面.タイプAToolStripMenuItem.Checked)
            Assert.False(画面.タイプBToolStripMenuItem.Checked)
            ダイアログを操作(Of セルボックスクラス)(Sub() 画面.DGV.BeginEdit(True), Sub(f) f.Close())
            Assert.False(画面.DGV.IsCurrentCellInEditMode)
        Finally
            共有メモリ.新セルモード = False
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Reset answered Yes deletes the saved settings files and restores the defaults both in memory
    ''' and on the note menu.
    ''' </summary>
    <Fact>
    Public Sub 設定初期化は既定値に戻し既定ファイルを消す()
        Dim 元 = 設定ファイル()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            親父(画面).ポプリ設定.文字列リスト_ふせん(1) = "変更"
            親父(画面).ポプリ設定.動作設定_IME自動切替します = False
            画面.ファイルコマンド_保存_自動保存ポプリ設定()
            画面.ファイルコマンド_保存_デフォルトアプリ設定()
            Assert.True(IO.File.Exists(パス_ファイル_自動保存ファイルパス_ポプリ設定()))

            ダイアログに答える(Sub() 画面.設定初期化ToolStripMenuItem.PerformClick(), DialogResult.Yes)
            Assert.False(IO.File.Exists(パス_ファイル_自動保存ファイルパス_ポプリ設定()))
            Assert.False(IO.File.Exists(パス_ファイルパス_デフォルトアプリ設定()))
            Assert.True(親父(画面).ポプリ設定.動作設定_IME自動切替します)
            Assert.Equal("要再確認", 画面.Fメモ1.Text)
        Finally
            閉じる(画面)
            設定ファイルを戻す(元)
        End Try
    End Sub

    ''' <summary>
    ''' The name and mail typed into the user dialog survive a restart, while CODE stays −1 and the
    ''' start date is unchanged.
    ''' </summary>
    <Fact>
    Public Sub ユーザー情報は入力した名前とメールを保存しコードと開始日はそのまま()
        Dim 元 = 設定ファイル()
        Dim 画面 As _MForm = メイン画面を開く(設定を残す:=True)
        Try
            Dim 開始日 As Date = 画面.脳テスト.使用開始日
            ダイアログを操作(Of ユーザー情報フォーム)(Sub() 画面.ユーザー登録ボタン.PerformClick(),
                Sub(f)
                    f.TB使用者.Text = "山田太郎"
                    f.TBメルアド.Text = "yamada@example.jp"
                    f.AcceptButton.PerformClick()
                End Sub)
            閉じる(画面)

            画面 = メイン画面を開く(設定を残す:=True)
            Assert.Equal("山田太郎", 画面.脳テスト.使用者)
            Assert.Equal("yamada@example.jp", 画面.脳テスト.メルアド)
            Assert.Equal(-1, 画面.脳テスト.CODE)
            Assert.Equal(開始日, 画面.脳テスト.使用開始日)
        Finally
            閉じる(画面)
            設定ファイルを戻す(元)
        End Try
    End Sub

    ''' <summary>
    ''' Reading saved settings starts from an object whose field initializers have not run, as
    ''' the formatter makes it, so fields missing from older data keep what OnDeserializing sets.
    ''' </summary>
    <Fact>
    Public Sub 古い設定に無い項目は既定値で読まれる()
        ' No constructor runs here, so the values checked below come only from
        ' OnDeserializingMethod.
        Dim 動作 = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(ポプリ動作設定クラス)), ポプリ動作設定クラス)
        動作.OnDeserializingMethod(New Runtime.Serialization.StreamingContext())
        ' All three flags come out True from the deserializing hook alone.
        Assert.Equal({True, True, True}, {動作.初回起動です, 動作.判定_無保存警告する, 動作.動作設定_自動保存する})

        Dim 帳票 = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(アプリ帳票設定クラス)), アプリ帳票設定クラス)
        帳票.OnDeserializingMethod(New Runtime.Serialization.StreamingContext())
        ' The after-subtotal margin defaults to 1.
        Assert.Equal(1, 帳票.レイアウト再配置_小計後余白)
    End Sub

End Class
