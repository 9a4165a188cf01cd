''' <summary>
''' その他の設定: the behaviour settings that no other menu edits. The controls show the settings;
''' 設定更新 writes them back after OK.
''' </summary>
Public Class その他設定フォーム
    Inherits Form

    ''' <summary>
    ''' Settings object shared with the caller. The constructor only reads it, and only 設定更新 writes
    ''' it, so closing with Cancel leaves it unchanged.
    ''' </summary>
    Private ReadOnly 参設定 As ポプリ動作設定クラス

    Friend ReadOnly Ch起動時バックアップ As New CheckBox With {.Text = "ファイルを開くときにバックアップする", .AutoSize = True}
    Friend ReadOnly Ch出力時バックアップ As New CheckBox With {.Text = "帳票を出力するときにバックアップする", .AutoSize = True}
    Friend ReadOnly Ch無保存警告 As New CheckBox With {.Text = "上書き保存していないときに知らせる", .AutoSize = True}
    Friend ReadOnly ChIME自動切替 As New CheckBox With {.Text = "列に合わせて日本語入力を切り替える", .AutoSize = True}
    Friend ReadOnly Ch仕様も連動 As New CheckBox With {.Text = "親行と子明細のタイトルで仕様も連動する", .AutoSize = True}
    Friend ReadOnly Cb丸め方法 As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
    Friend ReadOnly N単位マスター行高 As New NumericUpDown With {.Minimum = 10, .Maximum = 200, .Width = 60}
    Friend ReadOnly N単位マスター列幅 As New NumericUpDown With {.Minimum = 10, .Maximum = 200, .Width = 60}

    Public Sub New(ByVal 引設定 As ポプリ動作設定クラス)
        参設定 = 引設定
        Text = "その他の設定"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(360, 300)

        ' The position of the chosen item is stored as the rounding setting at 143 and in 設定更新, so
        ' the item order must match the stored numbers.
        Cb丸め方法.Items.AddRange([Enum].GetNames(GetType(宣言.四則演算)))

        Dim 上 As Integer = 15
        ' Each row is 30 pixels high. The five check boxes take y 15 to 135, and the labelled rows
        ' start at y 165.
        For Each 項目 As Control In {Ch起動時バックアップ, Ch出力時バックアップ, Ch無保存警告, ChIME自動切替, Ch仕様も連動}
            項目.Location = New Point(20, 上)
            Controls.Add(項目)
            上 += 30
        Next
        For Each 行 As KeyValuePair(Of String, Control) In {
                New KeyValuePair(Of String, Control)("端数の丸め方", Cb丸め方法),
                New KeyValuePair(Of String, Control)("単価フォームの行の高さ", N単位マスター行高),
                New KeyValuePair(Of String, Control)("単価フォームの列の幅", N単位マスター列幅)}
            ' The label sits 4 pixels lower than its control so the text lines up with the box at
            ' x 200.
            Controls.Add(New Label With {.Text = 行.Key, .Location = New Point(20, 上 + 4), .AutoSize = True})
            行.Value.Location = New Point(200, 上)
            Controls.Add(行.Value)
            上 += 30
        Next

        Dim OKボタン As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(170, 上 + 10)}
        Dim キャンセルボタン As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Location = New Point(260, 上 + 10)}
        Controls.Add(OKボタン)
        Controls.Add(キャンセルボタン)
        ' Enter acts as OK and Esc as Cancel. The DialogResult on each button closes a modal
        ' dialog with that result.
        AcceptButton = OKボタン
        CancelButton = キャンセルボタン

        Ch起動時バックアップ.Checked = 参設定.バックアップする_起動時
        Ch出力時バックアップ.Checked = 参設定.バックアップする_出力時
        Ch無保存警告.Checked = 参設定.判定_無保存警告する
        ChIME自動切替.Checked = 参設定.動作設定_IME自動切替します
        ' The box is checked only for 記号名称仕様. Any other stored value shows unchecked, and saving
        ' it then writes 記号名称.
        Ch仕様も連動.Checked = 参設定.動作設定_連動設定_タイトル行 = 宣言.連動項目_タイトル行上下ノード.記号名称仕様
        Cb丸め方法.SelectedIndex = 参設定.計算設定_丸め方法
        ' A stored value outside 10 to 200 makes NumericUpDown throw here.
        N単位マスター行高.Value = 参設定.画面設定_単位マスター行高
        N単位マスター列幅.Value = 参設定.画面設定_単位マスター列幅
    End Sub

    ''' <summary>
    ''' Called after OK. Copies every control back into the shared settings.
    ''' </summary>
    Public Sub 設定更新()
        参設定.バックアップする_起動時 = Ch起動時バックアップ.Checked
        参設定.バックアップする_出力時 = Ch出力時バックアップ.Checked
        参設定.判定_無保存警告する = Ch無保存警告.Checked
        参設定.動作設定_IME自動切替します = ChIME自動切替.Checked
        参設定.動作設定_連動設定_タイトル行 = If(Ch仕様も連動.Checked, 宣言.連動項目_タイトル行上下ノード.記号名称仕様, 宣言.連動項目_タイトル行上下ノード.記号名称)
        参設定.計算設定_丸め方法 = Cb丸め方法.SelectedIndex
        参設定.画面設定_単位マスター行高 = N単位マスター行高.Value
        参設定.画面設定_単位マスター列幅 = N単位マスター列幅.Value
    End Sub

End Class
