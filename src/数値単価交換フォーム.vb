''' <summary>
''' Dialog that copies or swaps values across the nodes picked by a range option, and also edits the
''' stored input-linkage setting. The constructor loads that setting into the linkage radio buttons.
''' Button1 runs the copy and, only if it succeeds, saves the setting, reinitialises and refreshes
''' the main form, then closes. Button4 saves the setting without copying, while Button2 and Button3
''' close without saving.
''' </summary>
Public Class 数値単価交換フォーム
    Private 参親父 As 親父クラス
    Private 現在ノードID As Integer
    Private 本体 As _MForm

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.値交換実行 = True Then
            Me.設定更新()
            参親父.安藤初期化()
            本体.画面更新コマンド_全て更新_表レイアウト更新付き()
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    Public Sub New(ByRef 引本体 As _MForm, ByRef 引親父 As 親父クラス, ByVal 引現在ID As Integer)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        本体 = 引本体
        参親父 = 引親父
        現在ノードID = 引現在ID
        Me.画面更新()

    End Sub
    Private Sub 設定更新()
        ' The first checked linkage radio button wins; if none is checked the stored setting is
        ' left unchanged.
        Select Case True
            Case Me.R連動左から右.Checked : 参親父.ポプリ設定.動作設定_連動設定_入力 = 連動入力.見積から予算
            Case Me.R連動右から左.Checked : 参親父.ポプリ設定.動作設定_連動設定_入力 = 連動入力.予算から見積
            Case Me.R連動しない.Checked : 参親父.ポプリ設定.動作設定_連動設定_入力 = 連動入力.連動なし
        End Select
    End Sub
    Private Sub 画面更新()

        Select Case 参親父.ポプリ設定.動作設定_連動設定_入力
            Case 連動入力.見積から予算 : Me.R連動左から右.Checked = True
            Case 連動入力.予算から見積 : Me.R連動右から左.Checked = True
            Case 連動入力.連動なし : Me.R連動しない.Checked = True
        End Select
    End Sub
    Private Function 値交換実行() As Boolean
        Dim 種別名 As String = ""
        Dim 範囲名 As String = ""

        Dim 範囲 As 処理範囲
        Dim 方向 As 掛率処理方向
        Dim 対象リスト As List(Of ノードクラス)

        Select Case True
            Case Me.R方向右.Checked : 方向 = 掛率処理方向.左から右 : 種別名 = Me.R方向右.Text
            Case Me.R方向左.Checked : 方向 = 掛率処理方向.右から左 : 種別名 = Me.R方向左.Text
            Case Me.R方向交換.Checked : 方向 = 掛率処理方向.数値交換 : 種別名 = Me.R方向交換.Text
        End Select
        Select Case True
            Case Me.R範囲全.Checked : 範囲 = 処理範囲.最上位以下全て : 範囲名 = Me.R範囲全.Text
            Case Me.R範囲以下.Checked : 範囲 = 処理範囲.現在明細以下 : 範囲名 = Me.R範囲以下.Text
            Case Me.R範囲のみ.Checked : 範囲 = 処理範囲.現在明細のみ : 範囲名 = Me.R範囲のみ.Text
        End Select
        ' Each of the three prompts uses the empty Then branch so that any answer other than Yes
        ' returns False and leaves the form open.
        If MsgBox(種別名 & vbCrLf & "でコピーしますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Else Return False
        If MsgBox("コピーの範囲は" & vbCrLf & 範囲名 & vbCrLf & "でよろしいですか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Else Return False
        If MsgBox("元に戻せませんがよろしいですか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Else Return False
        対象リスト = 参親父.対象ノード順リスト(現在ノードID, 別紙明細は.通常と別紙全部, 範囲, False)
        ' An empty target list counts as a cancel, so nothing is changed and the dialog stays
        ' open.
        If 対象リスト.Count = 0 Then MsgBox("キャンセル") : Return False
        For Each ノード As ノードクラス In 対象リスト

            ノード.値交換_イベント無し(方向, 参親父)
        Next
        参親父.起動時処理合計フル更新(0)
        参親父.起動時処理合計フル更新(1)
        ' Returning True only after the totals for 0 and 1 are rebuilt lets Button1_Click save and
        ' refresh on data that already reflects every node change.
        Return True
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button3.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.設定更新()
        Me.Close()
        Me.Dispose()
    End Sub
End Class
