''' <summary>
''' Lets the user scale the amounts of every detail under the current node by a percentage, taken
''' from either the estimate or the budget depending on the chosen direction. The rate can be set
''' directly on the left, which then shows the resulting target amount, or derived on the right from
''' a typed target amount. Both paths end in 掛け率処理実行, which asks for confirmation twice, stores the
''' form's choices in the parent's settings, applies the rate to each node, recalculates totals and
''' refreshes the main form. The radio-button handler keeps the labels and both sides in step
''' whenever the base amount changes.
''' </summary>
Public Class 掛け率処理フォームクラス
    Private 参親父 As 親父クラス
    Private 本体 As _MForm
    Private 現在ノードID As Integer
    Private 現在見積 As Decimal
    Private 現在予算 As Decimal
    '--------------------------------------------------------------------
    Public Sub New(ByRef 引本体 As _MForm, ByRef 引親父 As 親父クラス, 引現在ノードID As Integer, 引見積 As Decimal, 引予算 As Decimal)
        Me.InitializeComponent()
        本体 = 引本体
        参親父 = 引親父
        現在ノードID = 引現在ノードID
        現在見積 = 引見積
        現在予算 = 引予算
        '
        N1.Value = 参親父.ポプリ設定.掛率設定_N1
        N10.Value = 参親父.ポプリ設定.掛率設定_N10
        N100.Value = 参親父.ポプリ設定.掛率設定_N100
        N1000.Value = 参親父.ポプリ設定.掛率設定_N1000
        N10000.Value = 参親父.ポプリ設定.掛率設定_N10000
        ' Setting Checked raises CheckedChanged only when the check changes, so the current-amount
        ' labels are refreshed explicitly after this.
        Select Case 参親父.ポプリ設定.掛率設定_方向
            Case 掛率処理方向.左から左
                R左から左.Checked = True
            Case 掛率処理方向.左から右
                R左から右.Checked = True
            Case 掛率処理方向.右から左
                R右から左.Checked = True
            Case 掛率処理方向.右から右
                R右から右.Checked = True
            Case Else
                R左から左.Checked = True
        End Select
        画面更新現在金額()

        ' Starting at 100 makes the left target equal to the unchanged base amount.
        T比率左.Value = 100

        Select Case True
            Case R左から右.Checked, R左から左.Checked
                ' Assigning the text raises TextChanged, which fills T比率右 from this amount, so the
                ' right side starts at 100 as well.
                T目標金額右.Text = 現在見積
            Case R右から右.Checked, R右から左.Checked
                T目標金額右.Text = 現在予算
            Case Else
                T目標金額右.Text = 現在見積
        End Select

        比率左更新()
    End Sub
    Public Sub 画面更新現在金額()
        Dim 現在見積文字 As String = String.Format("{0:#,0}　", 現在見積)
        Dim 現在予算文字 As String = String.Format("{0:#,0}　", 現在予算)

        Select Case True
            Case R左から右.Checked, R左から左.Checked
                T現在金額左.Text = "見積 " & 現在見積文字
                T現在金額右.Text = "見積 " & 現在見積文字
            Case R右から右.Checked, R右から左.Checked
                T現在金額左.Text = "予算 " & 現在予算文字
                T現在金額右.Text = "予算 " & 現在予算文字
            Case Else
                T現在金額左.Text = "見積 " & 現在見積文字
                T現在金額右.Text = "見積 " & 現在見積文字
        End Select
    End Sub
    ''' <summary>
    ''' Closes without writing settings back or touching any node.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Runs only after both confirmations, so a cancelled run leaves the stored settings unchanged.
    ''' It is called before the node loop, so 参親父 already holds this form's values when it is passed
    ''' to each node.
    ''' </summary>
    Public Sub 設定書き戻し(ByVal 比率 As Decimal)
        参親父.ポプリ設定.掛率設定_N1 = N1.Value
        参親父.ポプリ設定.掛率設定_N10 = N10.Value
        参親父.ポプリ設定.掛率設定_N100 = N100.Value
        参親父.ポプリ設定.掛率設定_N1000 = N1000.Value
        参親父.ポプリ設定.掛率設定_N10000 = N10000.Value

        参親父.ポプリ設定.掛率設定_比率 = 比率

        Select Case True
            Case R左から左.Checked
                参親父.ポプリ設定.掛率設定_方向 = 掛率処理方向.左から左
            Case R左から右.Checked
                参親父.ポプリ設定.掛率設定_方向 = 掛率処理方向.左から右
            Case R右から左.Checked
                参親父.ポプリ設定.掛率設定_方向 = 掛率処理方向.右から左
            Case R右から右.Checked
                参親父.ポプリ設定.掛率設定_方向 = 掛率処理方向.右から右

            Case Else
                参親父.ポプリ設定.掛率設定_方向 = 掛率処理方向.左から左
        End Select

    End Sub
    '----------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim 比率 As Decimal

        比率 = T比率左.Value

        掛け率処理実行(比率)

    End Sub
    Public Sub 比率左更新()
        Dim 現在元 As Decimal
        Dim T目標 As Decimal

        Select Case True
            Case R左から右.Checked, R左から左.Checked
                現在元 = 現在見積
            Case R右から右.Checked, R右から左.Checked
                現在元 = 現在予算
            Case Else
                現在元 = 現在見積
        End Select

        ' Fix drops the fraction toward zero. For example, a base of 123,456 at 85 gives
        ' 104,937.6, which is shown as 104937.
        T目標 = Fix(現在元 * T比率左.Value / 100)

        T目標金額左.Text = T目標.ToString

    End Sub
    Private Sub TX比率_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T比率左.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.Escape) Then
            'Enter,Escキーを無視する
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' All three refreshes depend on which base amount the selected direction uses, so each one is
    ''' rerun on every change.
    ''' </summary>
    Private Sub R右から右_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles R左から左.CheckedChanged, R右から左.CheckedChanged, R左から右.CheckedChanged, R右から右.CheckedChanged
        画面更新現在金額()
        比率左更新()
        目標金額から右比率更新()
    End Sub
    Public Sub 目標金額から右比率更新()
        Dim 現在元 As Decimal
        Dim T目標 As Decimal

        Select Case True
            Case R左から右.Checked, R左から左.Checked
                現在元 = 現在見積
            Case R右から右.Checked, R右から左.Checked
                現在元 = 現在予算
            Case Else
                現在元 = 現在見積
        End Select
        ' Empty or non-numeric text makes CDec fail, and a zero base divides by zero. Both cases
        ' fall back to 100, so typing never raises an error.
        Try
            T目標 = (CDec(T目標金額右.Text) * 100) / 現在元
        Catch ex As Exception
            T目標 = 100
        End Try


        ' The ratio is clamped to the same 1–10000 range that 掛け率処理実行 accepts.
        If T目標 < 1 Then
            T目標 = 1
        End If
        If T目標 > 10000 Then
            T目標 = 10000
        End If

        ' The result is rounded to three places for display. For example, 90,000 against 120,000
        ' shows 75.
        T比率右.Text = 丸め_偶数丸め(T目標, 3)

    End Sub
    Private Sub T目標金額_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T目標金額右.TextChanged
        目標金額から右比率更新()
    End Sub
    Public Sub 掛け率処理実行(ByVal 比率 As Decimal)
        ' Out-of-range rates are rejected before any confirmation. The right-hand button passes an
        ' unclamped ratio, so this check is its only limit.
        If 判定_数値は範囲内です(1, 10000, 比率, True) = False Then
            MsgBox("変換比率は1～10000％になるようにしてください")
            Exit Sub
        End If

        If MsgBox("現在の明細以下に率掛け処理を実行しますか?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        If MsgBox("元に戻せませんがよろしいですか?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub


        Dim 対象ノードリスト As List(Of ノードクラス)

        設定書き戻し(比率)


        対象ノードリスト = 参親父.対象ノード順リスト(現在ノードID, 別紙明細は.通常と別紙全部, 処理範囲.現在明細以下, False)

        ' The settings have already been saved at this point, even though no node is changed.
        If 対象ノードリスト.Count = 0 Then
            MsgBox("明細が取得できませんでした")
            Exit Sub
        End If

        For Each R_Node As ノードクラス In 対象ノードリスト
            R_Node.掛け率処理_イベント無し(参親父)
        Next

        参親父.起動時処理合計フル更新(0)
        参親父.起動時処理合計フル更新(1)
        参親父.安藤初期化()
        本体.画面更新コマンド_全て更新_表レイアウト更新付き()

        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim 現在元 As Decimal
        Dim T目標 As Decimal


        If T目標金額右.Text = "" Then
            MsgBox("数値を入力してください")
            Exit Sub
        End If

        If 判定数値かどうか(T目標金額右.Text) = False Then
            MsgBox("数値ではありません")
            Exit Sub
        End If


        Select Case True
            Case R左から右.Checked, R左から左.Checked
                現在元 = 現在見積
            Case R右から右.Checked, R右から左.Checked
                現在元 = 現在予算
            Case Else
                現在元 = 現在見積
        End Select

        ' The explicit check replaces the silent fallback to 100 that is used for the display.
        If 現在元 = 0 Then
            MsgBox("元の金額が0なので比率を計算できません")
            Exit Sub
        End If

        ' The unrounded ratio is passed on, so it can differ from the three-place text in T比率右.
        ' For example, 100,000 against 300,000 gives 33.333… here.
        T目標 = (CDec(T目標金額右.Text) * 100) / 現在元

        掛け率処理実行(T目標)
    End Sub
    Private Sub T比率左_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T比率左.ValueChanged
        比率左更新()
    End Sub


End Class
