''' <summary>
''' The output dialog. Page 出力 chooses what the PDF or the Excel file of the estimate holds and
''' writes it; page 表紙 edits the cover texts, picks the layout, writes the cover and saves or
''' loads the cover texts as .EFS. The choices go into the estimate's settings when a file is
''' written and when the dialog closes.
''' </summary>
Public Class 帳票出力フォーム
    Inherits Form

    Private 本体 As _MForm
    Private 参親父 As 親父クラス
    Private 現在ノードID As Integer

    Friend タブ As New TabControl With {.Dock = DockStyle.Fill}
    Friend 出力ページ As New TabPage("出力")
    Friend 表紙ページ As New TabPage("表紙")

    Friend C出力対象 As ComboBox = 選択箱({"見積", "予算", "見積と予算"})
    Friend C出力範囲 As ComboBox = 選択箱([Enum].GetNames(GetType(処理範囲)))
    Friend C別紙明細 As ComboBox = 選択箱([Enum].GetNames(GetType(別紙明細出力場所)))
    Friend Cゼロ明細 As ComboBox = 選択箱([Enum].GetNames(GetType(ゼロ明細は)))
    Friend Cページ数 As New CheckBox With {.Text = "ページ数を記載する", .AutoSize = True}
    Friend BPDF As New Button With {.Text = "PDF出力", .Size = New Size(134, 27)}
    ' 対象ノード順リスト_エクセル lists nothing for 現在明細のみ, so only the first two ranges are offered.
    Friend Cエクセル範囲 As ComboBox = 選択箱([Enum].GetNames(GetType(処理範囲)).Take(2).ToArray())
    Friend Cエクセル内容 As ComboBox = 選択箱([Enum].GetNames(GetType(エクセル出力内容)))
    Friend Cエクセル保護 As ComboBox = 選択箱([Enum].GetNames(GetType(エクセルシート保護)).Take(4).ToArray())
    Friend C解除着色 As New CheckBox With {.Text = "ロック解除範囲を着色する", .AutoSize = True}
    Friend Bエクセル As New Button With {.Text = "エクセル出力", .Size = New Size(134, 27)}
    Friend Cフォルダ開く As New CheckBox With {.Text = "出力後にファイルでなくフォルダを開く", .AutoSize = True}

    Friend C書式 As ComboBox = 選択箱({"書式1", "書式2", "書式3", "書式4"})
    Friend L表紙(9) As Label
    Friend T表紙(9) As TextBox
    Friend B表紙出力 As New Button With {.Text = "表紙をエクセル出力", .Size = New Size(134, 27)}
    Friend B表紙保存 As New Button With {.Text = "表紙内容を保存", .Size = New Size(134, 27)}
    Friend B表紙読込 As New Button With {.Text = "表紙内容を読込", .Size = New Size(134, 27)}

    Private ReadOnly 表紙見出し As String() = {"番号", "宛名", "金額", "工事名", "工事場所", "日付", "項目17", "項目18", "項目19", "担当"}

    ''' <summary>
    ''' 開くページ 7 opens the cover page, any other number the output page.
    ''' </summary>
    Public Sub New(ByVal 引本体 As _MForm, ByVal 引親父 As 親父クラス, ByVal 引現在ID As Integer, ByVal 開くページ As Integer)
        本体 = 引本体
        参親父 = 引親父
        現在ノードID = 引現在ID

        Me.Text = "帳票出力"
        Me.ClientSize = New Size(460, 420)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent

        Dim y As Integer = 12
        For Each 項目 In {("出力対象", CType(C出力対象, Control)), ("出力範囲", C出力範囲), ("別紙明細", C別紙明細), ("ゼロ明細", Cゼロ明細), ("", Cページ数), ("", BPDF),
                           ("エクセル出力範囲", Cエクセル範囲), ("エクセル内容", Cエクセル内容), ("シート保護", Cエクセル保護), ("", C解除着色), ("", Bエクセル), ("", Cフォルダ開く)}
            行追加(出力ページ, 項目.Item1, 項目.Item2, y)
            y += If(項目.Item2 Is BPDF, 44, 30)
        Next

        y = 12
        行追加(表紙ページ, "書式", C書式, y)
        For i As Integer = 0 To 9
            y += 28
            T表紙(i) = New TextBox With {.Width = 260}
            L表紙(i) = 行追加(表紙ページ, 表紙見出し(i), T表紙(i), y)
        Next
        T表紙(2).ReadOnly = True
        B表紙出力.Location = New Point(12, y + 40)
        B表紙保存.Location = New Point(160, y + 40)
        B表紙読込.Location = New Point(308, y + 40)
        表紙ページ.Controls.AddRange({B表紙出力, B表紙保存, B表紙読込})

        タブ.TabPages.AddRange({出力ページ, 表紙ページ})
        Me.Controls.Add(タブ)

        画面更新()
        表紙画面更新()
        If 開くページ = 7 Then タブ.SelectedTab = 表紙ページ

        AddHandler BPDF.Click, AddressOf BPDF_Click
        AddHandler Bエクセル.Click, AddressOf Bエクセル_Click
        AddHandler C書式.SelectedIndexChanged, AddressOf C書式_SelectedIndexChanged
        AddHandler B表紙出力.Click, AddressOf B表紙出力_Click
        AddHandler B表紙保存.Click, AddressOf B表紙保存_Click
        AddHandler B表紙読込.Click, AddressOf B表紙読込_Click
        ' The cover texts are kept with the estimate, so editing them is an edit of the estimate.
        For Each 箱 As TextBox In T表紙
            AddHandler 箱.TextChanged, Sub() 参親父.編集されました = True
        Next
    End Sub

    Private Shared Function 選択箱(ByVal 項目 As String()) As ComboBox
        Dim 箱 As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 260}
        箱.Items.AddRange(項目)
        Return 箱
    End Function

    ''' <summary>
    ''' A caption at the left and the control at the right of row y; a control without a caption
    ''' starts at the left. Returns the caption.
    ''' </summary>
    Private Function 行追加(ByVal ページ As TabPage, ByVal 見出し As String, ByVal 部品 As Control, ByVal y As Integer) As Label
        Dim 見出しラベル As New Label With {.Text = 見出し, .Location = New Point(12, y + 3), .AutoSize = True}
        部品.Location = New Point(If(見出し = "", 12, 170), y)
        ページ.Controls.AddRange({見出しラベル, 部品})
        Return 見出しラベル
    End Function

    Private Sub 画面更新()
        Dim 設定 As ポプリ動作設定クラス = 参親父.ポプリ設定
        C出力対象.SelectedIndex = 参親父.アプリ設定.出力設定_出力対象
        C出力範囲.SelectedIndex = 設定.出力設定_出力範囲
        C別紙明細.SelectedIndex = 設定.出力設定_別紙明細出力場所
        Cゼロ明細.SelectedIndex = 設定.出力設定_ゼロ明細
        Cページ数.Checked = 設定.出力設定_ページ数記載する
        Cエクセル範囲.SelectedIndex = Math.Min(設定.出力設定_エクセル出力範囲, 1)
        Cエクセル内容.SelectedIndex = 設定.出力設定_エクセル内容
        Cエクセル保護.SelectedIndex = Math.Min(設定.出力設定_エクセル保護する, エクセルシート保護.シート保護しない)
        C解除着色.Checked = (設定.出力設定_エクセル保護解除着色する = エクセルシート保護.選択ロック解除範囲を着色)
        Cフォルダ開く.Checked = 設定.出力設定_フォルダ開く
    End Sub

    Private Sub 設定更新()
        Dim 設定 As ポプリ動作設定クラス = 参親父.ポプリ設定
        参親父.アプリ設定.出力設定_出力対象 = C出力対象.SelectedIndex
        設定.出力設定_出力範囲 = C出力範囲.SelectedIndex
        設定.出力設定_別紙明細出力場所 = C別紙明細.SelectedIndex
        設定.出力設定_ゼロ明細 = Cゼロ明細.SelectedIndex
        設定.出力設定_ページ数記載する = Cページ数.Checked
        設定.出力設定_エクセル出力範囲 = Cエクセル範囲.SelectedIndex
        設定.出力設定_エクセル内容 = Cエクセル内容.SelectedIndex
        設定.出力設定_エクセル保護する = Cエクセル保護.SelectedIndex
        設定.出力設定_エクセル保護解除着色する = If(C解除着色.Checked, エクセルシート保護.選択ロック解除範囲を着色, エクセルシート保護.シート保護しない)
        設定.出力設定_フォルダ開く = Cフォルダ開く.Checked
    End Sub

    ''' <summary>
    ''' The cover object is read anew, since loading an .EFS replaces it.
    ''' </summary>
    Private Sub 表紙画面更新()
        Dim 表紙 As 表紙内容クラス = 参親父.表紙内容くん
        Dim 文字 As String() = {表紙.表紙11番号, 表紙.表紙12宛名, 参親父.指定ノード(0)._ノード合計_フル計算ではない(0, 参親父).ToString("#,0"),
                               表紙.表紙14, 表紙.表紙15, 表紙.表紙16, 表紙.表紙17, 表紙.表紙18, 表紙.表紙19, 表紙.表紙20}
        For i As Integer = 0 To 9
            T表紙(i).Text = 文字(i)
        Next
        C書式.SelectedIndex = Math.Max(0, C書式.Items.IndexOf(表紙.表紙シート名))
        表紙アドレス更新()
    End Sub

    ''' <summary>
    ''' Each caption shows the cell its text goes to in the chosen layout, or that it is not placed.
    ''' </summary>
    Private Sub 表紙アドレス更新()
        Dim 表紙 As 表紙内容クラス = 参親父.表紙内容くん
        Dim アドレス As String() = {表紙.表紙_セルアドレス11, 表紙.表紙_セルアドレス12, 表紙.表紙_セルアドレス13金額, 表紙.表紙_セルアドレス14, 表紙.表紙_セルアドレス15,
                                  表紙.表紙_セルアドレス16, 表紙.表紙_セルアドレス17, 表紙.表紙_セルアドレス18, 表紙.表紙_セルアドレス19, 表紙.表紙_セルアドレス20}
        For i As Integer = 0 To 9
            L表紙(i).Text = 表紙見出し(i) & "  [" & If(アドレス(i) = "", "出力なし", アドレス(i)) & "]"
        Next
    End Sub

    Private Sub 表紙更新()
        Dim 表紙 As 表紙内容クラス = 参親父.表紙内容くん
        表紙.表紙11番号 = T表紙(0).Text
        表紙.表紙12宛名 = T表紙(1).Text
        表紙.表紙14 = T表紙(3).Text
        表紙.表紙15 = T表紙(4).Text
        表紙.表紙16 = T表紙(5).Text
        表紙.表紙17 = T表紙(6).Text
        表紙.表紙18 = T表紙(7).Text
        表紙.表紙19 = T表紙(8).Text
        表紙.表紙20 = T表紙(9).Text
    End Sub

    Private Sub BPDF_Click(ByVal sender As Object, ByVal e As EventArgs)
        設定更新()
        本体.出力ファイル作成(宣言.パス_ファイル_PDF保存先タイムリーファイルパス(参親父), Function(パス) 帳票PDF出力クラス.PDF作成(参親父, 現在ノードID, パス))
    End Sub

    Private Sub Bエクセル_Click(ByVal sender As Object, ByVal e As EventArgs)
        設定更新()
        本体.出力ファイル作成(宣言.パス_ファイル_エクセル保存先タイムリーファイルパス(参親父, "明細書"), Function(パス) 帳票エクセル出力クラス.明細書作成(参親父, 現在ノードID, パス))
    End Sub

    Private Sub C書式_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        参親父.表紙内容くん.セット書式(C書式.SelectedIndex + 1)
        参親父.編集されました = True
        表紙アドレス更新()
    End Sub

    Private Sub B表紙出力_Click(ByVal sender As Object, ByVal e As EventArgs)
        表紙更新()
        本体.出力ファイル作成(宣言.パス_ファイル_エクセル保存先タイムリーファイルパス_表紙(参親父), Function(パス) 帳票エクセル出力クラス.表紙作成(参親父, パス))
    End Sub

    Private Sub B表紙保存_Click(ByVal sender As Object, ByVal e As EventArgs)
        表紙更新()
        本体.ファイルコマンド_保存_名前を付けて保存_表紙()
    End Sub

    Private Sub B表紙読込_Click(ByVal sender As Object, ByVal e As EventArgs)
        If 本体.ファイルコマンド_読込_ファイル開く_表紙() Then 表紙画面更新()
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        設定更新()
        表紙更新()
        MyBase.OnFormClosed(e)
    End Sub

End Class
