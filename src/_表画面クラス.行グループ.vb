' Grid control that displays and edits the rows of the current node, and converts the grid's row
' selection into join flags on the node's row elements. Both 参親父 (settings) and 参現在ノード (the
' displayed node) are shared by every method, so セット大親分 must run before any of them. Switching
' nodes or jumping to a search hit reorganises the rows, redraws them, then places the cursor and
' selection. Grouping and ungrouping change the join flags first and redraw the grid afterwards.
Option Explicit On
Imports System.Security.Permissions
Partial Public Class _表画面クラス : Inherits DataGridView
#Region "イベントサゲ"
    Public Event イベント_行が足りなくなりました As イベント_行が足りなくなりましたEventHandler
    Public Event イベント_自動保存呼出 As イベント_自動保存呼出EventHandler
    Public Event イベント_セルマウスダウン As イベント_セルマウスダウンEventHandler
    Public Event イベント_安藤更新 As イベント_安藤更新EventHandler
    Public Event イベント_ふせんクリックされた As イベント_ふせんクリックされたEventHandler
    Public Event イベント_行属性クリックされた As イベント_行属性クリックされたEventHandler
    Public Event イベント_単位が右クリックされた As イベント_単位が右クリックされたEventHandler
    Public Event イベント_行メニュークリックされた As イベント_行メニュークリックされたEventHandler
    Public Event イベント_一般セルが右クリックされた As イベント_一般セルが右クリックされたEventHandler
    Public Event イベント_現在ノード更新 As イベント_現在ノード更新EventHandler

    Public Event 現在行属性更新 As 現在行属性更新EventHandler

    Public Event イベント_表コマンドからセル変更した As イベント_表コマンドからセル変更したEventHandler
    Public Event イベント_表で画面更新が起きた As イベント_表で画面更新が起きたEventHandler

    <UIPermission(SecurityAction.Demand, Window:=UIPermissionWindow.AllWindows)> _
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' When this setting is on, Enter acts as Tab, so the cursor moves right instead of down.
        ' The same check in ProcessDataGridViewKey gives Enter the same behaviour whether or not a
        ' cell is being edited.
        If 参親父.ポプリ設定.動作設定_右移動します = True Then
            ' Masking with Keys.KeyCode ignores modifier keys, so Shift+Enter also matches. The
            ' full keyData, Shift included, is then passed to ProcessTabKey.
            If (keyData And Keys.KeyCode) = Keys.Enter Then
                Return ProcessTabKey(keyData)
            End If
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    <SecurityPermission(SecurityAction.Demand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If 参親父.ポプリ設定.動作設定_右移動します = True Then
            If e.KeyCode = Keys.Enter Then
                Return ProcessTabKey(e.KeyData)
            End If
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function
#End Region
#Region "プロパティ"
    Public ReadOnly Property リスト取得_選択行idxリスト() As List(Of Integer)
        Get
            Dim 戻り As New List(Of Integer)
            ' Indexes come back in the order of the SelectedRows collection, which is not
            ' necessarily ascending.
            For Each dr As DataGridViewRow In Me.SelectedRows
                戻り.Add(dr.Index)
            Next
            リスト取得_選択行idxリスト = 戻り
        End Get
    End Property
    Public Sub セット選択行idxリスト(ByVal 選択行idxリスト As List(Of Integer))
        Me.ClearSelection()
        For Each nn As Integer In 選択行idxリスト
            ' Every index must be a valid row, or the indexer throws.
            Me.Rows(nn).Selected = True
        Next
    End Sub
#End Region
#Region "親父さん連絡用Sub"
    Public Sub 検索結果切替(ByVal ノードID As Integer, ByVal 行ID As Integer)

        ノード開閉_閉じる前処理()
        ノード開閉_ノード切替スイッチ_ID指定(ノードID, False)
        'ここからさぶロックン
        Me.ClearSelection()
        ' Only the first row whose 行ID matches is used.
        For 行縦idx As Integer = 0 To 参現在ノード.最大行idx
            Dim 行要素 As 行要素クラス = 指定行要素_行指定(行縦idx)
            If 行要素.行ID = 行ID Then
                ' Scrolls so the hit sits about half a page below the top. With 40 lines per page
                ' and a hit at row 100, the first displayed row is 80. Fix truncates, so 41 lines
                ' gives 20. Hits near the top are clamped to 0.
                Dim n As Integer = 行縦idx - Fix(参親父.アプリ設定.帳票設定_頁行数 / 2)
                If n < 0 Then n = 0
                Me.FirstDisplayedScrollingRowIndex = n
                Me.CurrentCell = Me(10, 行縦idx)
                Me.Refresh()
                Me.Rows(行縦idx).Selected = True
                Exit For
            End If
        Next
    End Sub
    Public ReadOnly Property 頁数_ノード頁数() As Integer
        Get
            Return 参現在ノード.頁数_現在行要素数による(参親父)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Both references are needed by nearly every other method, so this must be called first.
    ''' </summary>
    Sub セット大親分(ByRef 引親父 As 親父クラス, ByRef 引安藤 As 安藤里道クラス)
        プラ手動で変更中 = False

        参親父 = 引親父
        参安藤さん = 引安藤
        セットフォント()
    End Sub
    Sub 印刷設定更新後処理()
        セットフォント()
    End Sub

    Sub ノード開閉_次のノードセット_ヌル追加から表更新からメイン更新(ByRef 引ノード As ノードクラス)
        ' A null node only beeps and leaves the grid unchanged.
        If IsNothing(引ノード) Then Beep() : Exit Sub
        プラ手動で変更中 = False
        参現在ノード = 引ノード

        参現在ノード.再配置_行数整理(参親父)

        画面更新_表テキスト(False)
        ' After a node switch the cursor always starts on the first row.
        Me.CurrentCell = Me(10, 0)
        RaiseEvent イベント_現在ノード更新(参現在ノード)

        ' Autosave is only requested once the shared warning time has passed.
        If Date.Now > 共有メモリ.無保存警告時間 Then
            RaiseEvent イベント_自動保存呼出()
        End If

    End Sub


    Sub 行コマンド_行グループ化()
        セル選択_選択セルを全部行選択する()
        Dim 行idxリスト As New List(Of Integer)
        ' Rows are collected bottom to top, so 行idxリスト(0) is the lowest selected row, and the
        ' cursor is put there afterwards.
        For n As Integer = Me.RowCount - 1 To 0 Step -1
            If Me.Rows(n).Selected = True Then
                行idxリスト.Add(n)
            End If
        Next

        '重複警告廃止

        If 行idxリスト.Count > 11 Then
            MsgBox("行グループは11行以下としてください")
            Exit Sub
        End If


        Dim 初行idx縦 As Integer
        Dim 終行idx縦 As Integer
        Dim エントリフラグ As Boolean = False
        初行idx縦 = Me.RowCount - 1
        終行idx縦 = Me.RowCount - 1
        ' Finds the first contiguous block of selected rows. If the block reaches the last row, no
        ' unselected row ends it, so the end keeps RowCount-1. Selected rows after a gap are
        ' ignored.
        For 縦End As Integer = 0 To RowCount - 1
            If Me.Rows(縦End).Selected = True Then
                If エントリフラグ = False Then
                    エントリフラグ = True
                    初行idx縦 = 縦End
                End If
            Else
                If エントリフラグ = True Then
                    終行idx縦 = 縦End - 1
                    Exit For
                End If
            End If
        Next
        ' Leaves when nothing is selected, and also when the block starts on the last row.
        If 初行idx縦 = Me.RowCount - 1 Then
            Exit Sub
        End If


        ' For rows 3 to 5, row 3 joins only downward, row 4 both ways and row 5 only upward. With
        ' a single row, both flags end up False.
        For n As Integer = 初行idx縦 To 終行idx縦
            参現在ノード.行要素リスト(n).上と結合する = True
            参現在ノード.行要素リスト(n).下と結合する = True
        Next
        参現在ノード.行要素リスト(初行idx縦).上と結合する = False
        参現在ノード.行要素リスト(終行idx縦).下と結合する = False
        画面更新_表テキスト(False)
        安藤ログ追加("行をグループ化")
        Me.ClearSelection()
        Me.CurrentCell = Me(10, 行idxリスト(0))
        For n As Integer = 0 To 行idxリスト.Count - 1
            Dim 縦idx As Integer = 行idxリスト(n)
            Me.Rows(縦idx).Selected = True
        Next
    End Sub
    Sub 行コマンド_行グループ解除()
        Debug.Print("行コマンド_行グループ解除")
        ' Ungrouping needs a single row or one contiguous run.
        If 判定_行選択状態_単行又は複数行_バラバラではない() = False Then
            MsgBox("行グループを解除します、行グループを含む行を選択して実行してください")
            Exit Sub
        End If
        If 判定_選択行は行グループを含みます() = False Then
            MsgBox("行グループを解除します、行グループを含む行を選択して実行してください")
            Exit Sub
        End If
        Dim 行idxリスト As New List(Of Integer)
        For n As Integer = 0 To Me.RowCount - 1
            If Me.Rows(n).Selected = True Then
                行idxリスト.Add(n)
            End If
        Next

        ' Each selected row is released separately through the node.
        For Each 単idx As Integer In 行idxリスト
            参現在ノード.行グループ解除(単idx)
        Next
        画面更新_表テキスト(True)
        安藤ログ追加("行グループを解除")
        Me.ClearSelection()
        ' Indexes here are ascending, so the cursor goes to the topmost selected row.
        Me.CurrentCell = Me(10, 行idxリスト(0))
        For n As Integer = 0 To 行idxリスト.Count - 1
            Dim 縦idx As Integer = 行idxリスト(n)
            Me.Rows(縦idx).Selected = True
        Next
    End Sub
    ''' <summary>
    ''' True as soon as any selected row joins either upward or downward.
    ''' </summary>
    Function 判定_選択行は行グループを含みます() As Boolean
        For n As Integer = 0 To Me.RowCount - 1
            If Me.Rows(n).Selected = True Then
                Dim 行 As 行要素クラス = 指定行要素_行指定(n)
                If 行.下と結合する = True Then Return True
                If 行.上と結合する = True Then Return True
            End If
        Next
        Return False
    End Function
    Function 判定_行選択状態_単行又は複数行_バラバラではない() As Boolean
        If 判定_行選択状態_単行選択() = True Or 判定_行選択状態_連続複数行() = True Then
            Return True
        Else
            Return False

        End If
    End Function

    Function 判定選択行がタイトル行を含む() As Boolean
        'タイトル行を含む場合Trueが返る
        '連続選択の場合も連続内にタイトル行が含まれているとTrue
        '単行選択ももちろんそう
        For n As Integer = 0 To Me.RowCount - 1
            If Me.Rows(n).Selected = True Then
                Dim 行 As 行要素クラス = 指定行要素_行指定(n)
                If 行.パブ行属性 = 宣言.行属性.Cタイトル行 Then Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' With no selected row the function ends without Return, so VB gives the default False.
    ''' </summary>
    Function 判定_行選択中です() As Boolean
        For n As Integer = 0 To Me.RowCount - 1
            If Me.Rows(n).Selected = True Then
                Return True
            End If
        Next
    End Function
    Function 判定_名称列選択中です() As Boolean
        For 縦idx As Integer = 0 To RowCount - 1
            For 横idx As Integer = 0 To ColumnCount - 1
                Dim z As System.Windows.Forms.DataGridViewCell = Me(横idx, 縦idx)
                If z.Selected = True Then
                    ' Only column 11 counts. Every cell is scanned, so the cost grows with rows
                    ' times columns.
                    If 横idx = 11 Then
                        Return True
                    End If
                End If
            Next
        Next
    End Function
End Class
