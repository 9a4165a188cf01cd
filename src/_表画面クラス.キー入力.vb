' A DataGridView subclass that turns keystrokes into editing commands and events, and carries user
' cell edits into the current node's data. KeyDown and MouseDown set プラ手動で変更中. CellValidating and
' CellValueChanged act only while that flag is True, so values the code writes itself skip the
' edit path. An edit runs from CellValueChanged through 編集処理コード_手入力でセル変更 into 参現在ノード, then the
' grid is redrawn and an event is raised. Row commands first expand the selected cells to whole
' rows. Parent-row copy and paste pass their data through a file at a fixed path: copy writes a
' deep-copied row and its node subtree, and paste reads them back into a blank row and recomputes
' totals for 0 and 1.
Partial Public Class _表画面クラス : Inherits DataGridView
#Region "イベント"

    ''' <summary>
    ''' Paints a second figure inside a cell: column 20's value when column 15 is painted, otherwise
    ''' column 21's value. The figure is truncated and comma-grouped, then drawn in yellow-green at
    ''' the bottom-right of the cell's upper half. For a 100×40 cell the text box is 96 wide (100 −
    ''' 4) and 18 high (40/2 − 2), placed at the cell's top-left corner.
    ''' </summary>
    Private Sub オーナードロー_セル内予算文字描画(sender As Object, e As DataGridViewCellPaintingEventArgs)

        Dim 列index As Integer = e.ColumnIndex
        Dim 行index As Integer = e.RowIndex

        Dim dgvc As DataGridViewCell = Me(列index, 行index)
        Dim targetセル As DataGridViewCell

        '小計と計の行は特別
        Dim 予算列 As Integer
        If 列index = 15 Then
            予算列 = 20
        Else
            予算列 = 21
        End If
        targetセル = Me(予算列, 行index)

        Dim p計Y As Decimal
        Dim p計X As Decimal
        p計Y = e.CellBounds.Y
        p計X = e.CellBounds.X

        Dim 右下X As Decimal
        Dim 右下Y As Decimal
        右下X = e.CellBounds.X + e.CellBounds.Width
        右下Y = e.CellBounds.Y + e.CellBounds.Height

        ' A missing or empty source value draws nothing extra, and the cell keeps its normal
        ' painting.
        If IsNothing(targetセル.Value) Then Return
        If targetセル.Value = "" Then Return

        Dim 小計計 As Decimal

        小計計 = targetセル.Value

        '基本ファクター
        Dim 仮基準幅 As Decimal = 基準幅 * 比率1

        Dim p一行幅 As Decimal = e.CellBounds.Width

        Dim p一行高さ As Decimal

        p一行高さ = e.CellBounds.Height / 2

        Dim strKINGAKU As String
        ' Fix truncates toward zero, so 1234567.89 becomes "1,234,567" and -12.7 becomes "-12".
        strKINGAKU = Fix(小計計).ToString("#,0")

        '文字列領域
        Dim padding As Single = 4
        Dim str高さ計 As Single = 1
        Dim str1文字高さ As Single = 0.75

        Dim 空白比率 As Single = 2
        Dim 合成幅 As Integer = p一行幅 - padding
        Dim 合成高さ As Integer = (p一行高さ - 空白比率)

        Dim rectX計 As New Rectangle(p計X, p計Y, 合成幅, 合成高さ)
        Dim g_IRO As Color = Color.YellowGreen
        Dim fontX As Font = 参親父.アプリ設定.フォント_画面数字

        Dim sformat As New StringFormat
        ' Far on both axes aligns the text to the right and bottom of the box, so the digits end
        ' just above the cell's vertical middle.
        sformat.Alignment = StringAlignment.Far
        sformat.LineAlignment = StringAlignment.Far
        Dim b色 As Brush = New SolidBrush(g_IRO)

        e.Graphics.DrawString(strKINGAKU, fontX, b色, rectX計, sformat)
        ' Only the brush and the format object are disposed; the font comes from the application
        ' settings and is not created here.
        b色.Dispose()
        sformat.Dispose()

    End Sub
    ''' <summary>
    ''' Sets the manual-change flag before any dispatch, so that an edit started by a key passes the
    ''' gates in the validation and value-changed handlers. Most keys only raise an event for the
    ''' owner to act on. Letter keys do something only with Ctrl held; without Ctrl they fall
    ''' through with no action.
    ''' </summary>
    Private Sub 表画面クラス_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        プラ手動で変更中 = True

        Select Case e.KeyCode
            Case Is = Keys.Escape
                RaiseEvent ボタンイベント_ESCボタン()
                Exit Select
            Case Is = Keys.Delete
                ' The Modifiers test splits Ctrl+Delete from plain Delete, and each raises its own
                ' event.
                If (e.Modifiers And Keys.Control) = Keys.Control Then
                    RaiseEvent ボタンイベント_CTRL_DELETEボタン()
                Else
                    RaiseEvent ボタンイベント_DELETEボタン()
                End If

                Exit Select
            Case Is = Keys.Insert
                RaiseEvent ボタンイベント_INSERTボタン()
                Exit Select
            Case Is = Keys.A
                If e.KeyCode = Keys.A And e.Control = True Then

                    RaiseEvent ボタンイベント_CTRL_Aボタン()

                End If
                Exit Select
            Case Is = Keys.Q
                If e.KeyCode = Keys.Q And e.Control = True Then

                    RaiseEvent ボタンイベント_CTRL_Qボタン()

                End If
                Exit Select
            Case Is = Keys.C
                ' Ctrl+C copies whole rows when rows are selected, and copies cells to the
                ' clipboard otherwise. The grid's built-in copy is disabled in the constructor, so
                ' this handler is the only copy path.
                If e.KeyCode = Keys.C And e.Control = True Then
                    If SelectedRows.Count > 0 Then
                        行コマンド_行コピー()
                    Else
                        表コマンド_セルコピー_クリップボードにコピー()
                    End If
                End If

                Exit Select
            Case Is = Keys.V
                If e.KeyCode = Keys.V And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Vボタン()

                End If

                Exit Select
            Case Is = Keys.B
                If e.KeyCode = Keys.B And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Bボタン()

                End If

                Exit Select
            Case Is = Keys.D
                If e.KeyCode = Keys.D And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Dボタン()

                End If
                Exit Select
            Case Is = Keys.X
                If e.KeyCode = Keys.X And e.Control = True Then
                    ' Cut works only on whole rows; with cells selected the user gets a message
                    ' and nothing changes.
                    If SelectedRows.Count > 0 Then
                        行コマンド_行切り取り()
                    Else
                        MsgBox("セルは切り取りできません。" & vbCrLf & "行を切り取りする場合は行選択してください")
                    End If
                End If
                Exit Select
            Case Is = Keys.S
                If e.KeyCode = Keys.S And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Sボタン()
                End If
                Exit Select
            Case Is = Keys.Z
                If e.KeyCode = Keys.Z And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Zボタン()

                End If
                Exit Select
            Case Is = Keys.Y
                If e.KeyCode = Keys.Y And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Yボタン()

                End If
                Exit Select
            Case Is = Keys.P
                If e.KeyCode = Keys.P And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Pボタン()

                End If
                Exit Select
            Case Is = Keys.F
                If e.KeyCode = Keys.F And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Fボタン()

                End If
                Exit Select
            Case Is = Keys.G
                If e.KeyCode = Keys.G And e.Control = True Then
                    RaiseEvent ボタンイベント_CTRL_Gボタン()

                End If
                Exit Select
            Case Is = Keys.F1
                RaiseEvent ボタンイベント_F1ボタン()

                Exit Select
            Case Is = Keys.F7
                RaiseEvent ボタンイベント_F7ボタン()

                Exit Select
            Case Is = Keys.F6
                RaiseEvent ボタンイベント_F6ボタン()

                Exit Select
            Case Is = Keys.F5
                RaiseEvent ボタンイベント_F5ボタン()

                Exit Select
            Case Is = Keys.F3
                RaiseEvent ボタンイベント_F3ボタン()

                Exit Select
            Case Is = Keys.F4
                RaiseEvent ボタンイベント_F4ボタン()

                Exit Select
            Case Is = Keys.PageUp
                RaiseEvent ボタンイベント_PageUpボタン()

                Exit Select
            Case Is = Keys.PageDown
                RaiseEvent ボタンイベント_PageDownボタン()

                Exit Select
            Case Is = Keys.Down
                If e.KeyCode = Keys.Down And e.Control = True Then
                    ' Setting SuppressKeyPress also marks the key as handled, so the grid does not
                    ' move the current cell on Ctrl+arrow. Plain arrows fall through to the grid's
                    ' own navigation.
                    e.SuppressKeyPress = True

                    RaiseEvent ボタンイベント_CTRL_Downボタン()

                End If


                Exit Select
            Case Is = Keys.Up
                If e.KeyCode = Keys.Up And e.Control = True Then
                    e.SuppressKeyPress = True

                    RaiseEvent ボタンイベント_CTRL_UPボタン()

                End If


                Exit Select
            Case Is = Keys.Right
                If e.KeyCode = Keys.Right And e.Control = True Then
                    e.SuppressKeyPress = True

                    RaiseEvent ボタンイベント_CTRL_RIGHTボタン()

                End If


                Exit Select
            Case Is = Keys.Left
                If e.KeyCode = Keys.Left And e.Control = True Then
                    e.SuppressKeyPress = True

                    RaiseEvent ボタンイベント_CTRL_LEFTボタン()

                End If

                Exit Select
            Case Is = Keys.Return
                ' Enter and Tab are suppressed so that the grid's own move does not run; the move
                ' starts from the current cell's column and row instead.
                e.SuppressKeyPress = True
                Dim c As Integer = Me.CurrentCell.ColumnIndex '矢印から取得した
                Dim r As Integer = Me.CurrentCell.RowIndex
                次のセルに移動する(c, r)

                Exit Select
            Case Is = Keys.Tab
                e.SuppressKeyPress = True
                Dim c As Integer = Me.CurrentCell.ColumnIndex  '矢印から取得した
                Dim r As Integer = Me.CurrentCell.RowIndex
                次のセルに移動する(c, r)
                Exit Select

        End Select

    End Sub
    Private Sub _表画面クラス_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown

    End Sub

    ''' <summary>
    ''' A mouse press also counts as manual interaction, so an edit started by clicking passes the
    ''' flag gates.
    ''' </summary>
    Private Sub 表画面クラス_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

        プラ手動で変更中 = True

    End Sub

    ''' <summary>
    ''' Runs only for manual changes. When the arrow-key flag is set, one validation is cancelled,
    ''' which keeps the current cell where it is, and the flag is cleared so that only that single
    ''' validation is affected.
    ''' </summary>
    Private Sub セルを移動したときのイベント_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles Me.CellValidating

        If プラ手動で変更中 = False Then Exit Sub

        If 矢印キー直後です = True Then
            e.Cancel = True
            矢印キー直後です = False
            Exit Sub
        End If

        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Dim 仮列 As Integer = e.ColumnIndex
        Dim 仮行 As Integer = e.RowIndex

        Dim 行 As 行要素クラス
        行 = 参現在ノード.指定行要素_行指定(仮行)

        ' CancelEdit reverts the text typed into a read-only cell. Validation itself is not
        ' cancelled, so the user can still move on.
        If 行.読取専用(仮列, 参親父) = True Then
            '読み取り専用セルは元に戻す
            CancelEdit()
            Exit Sub
        End If

        Select Case 仮列

            ' For the quantity and amount columns, commas are removed before the text is checked,
            ' so "1,200" is tested as "1200". Text that fails the check is reverted with
            ' CancelEdit, and the move to another cell still proceeds.
            Case 参親父._数量列0, 15, 16, 参親父._数量列1, 20, 21

                Dim s As String = e.FormattedValue.ToString
                s = s.Replace(",", "")

                If 判定_計算文字列です(s) = False Then

                    CancelEdit()

                End If


            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' CellValueChanged also fires when code sets values, so the flag test limits this handler to
    ''' user edits. Negative indices mean header cells.
    ''' </summary>
    Private Sub セルが書き換えられたときのイベント_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellValueChanged

        '各種ボタンクリック、セル移動で呼ばれる
        '2017_0605

        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        If プラ手動で変更中 = False Then Exit Sub


        Dim 仮列 As Integer = e.ColumnIndex
        Dim 仮行 As Integer = e.RowIndex


        編集処理コード_手入力でセル変更(仮列, 仮行)

    End Sub

    ''' <summary>
    ''' Writes one edited cell into the node data. The row attribute is read from the current cell.
    ''' On a null-attribute row the cell is blanked and nothing is stored. On a read-only cell
    ''' nothing is stored. A DBNull value is stored as "".
    ''' </summary>
    Private Sub 編集処理コード_手入力でセル変更(ByVal 仮列 As Integer, ByVal 仮行 As Integer)
        If プラ手動で変更中 = False Then Exit Sub

        Dim セル As DataGridViewCell
        セル = Me(仮列, 仮行)

        'この行の判定＝列移動と文字検索などで使用するときにいつでも利用できるようにする。

        Dim 行属性 As 行属性 = 行属性_CurrentCell


        If 行属性 = 宣言.行属性.Aヌル行 Then

            セル.Value = ""
            Exit Sub
        End If

        If Me.行要素_CurrentCell.読取専用(仮列, 参親父) = True Then
            '読取専用セルへの書き込みを拒否する。内部データは絶対に変更しない

            Exit Sub
        End If

        Dim v As String
        If IsDBNull(セル.Value) = True Then
            v = ""
        Else
            v = セル.Value
        End If

        Dim 数量列0 As Integer = 参親父._数量列0
        Dim 数量列1 As Integer = 参親父._数量列1

        '数量を含む列は ” , ” を取って登録する
        Select Case 仮列

            ' These are the same columns that validation checks, so a typed "1,200" is stored as
            ' "1200".
            Case 数量列0, 15, 16, 数量列1, 20, 21

                v = v.Replace(",", "")

            Case Else

        End Select


        ' The node is updated before the redraw and the event, so both of them see the new value.
        Me.参現在ノード.セルデータ更新_手入力でセル変更(仮行, 仮列, v, 参親父)

        画面更新_表テキスト()
        安藤ログ追加("セル文字編集")

        RaiseEvent イベント_表コマンドからセル変更した("セルの文字編集")

        ' After the redraw and the event, the edited cell is made current again. When the edit
        ' ends because the user moves to another cell, the grid refuses a new current cell in the
        ' middle of that move, and the move stands.
        Try
            Me.CurrentCell = Me(仮列, 仮行)
        Catch ex As InvalidOperationException
        End Try

    End Sub

    Public ReadOnly Property 現在ノードID As Integer
        Get
            Return 参現在ノード.ノードID
        End Get
    End Property

    ''' <summary>
    ''' Gives the null-row attribute when the current cell is not being edited or has no row
    ''' element; otherwise gives the row's own attribute.
    ''' </summary>
    Public ReadOnly Property 行属性_CurrentCell As 宣言.行属性
        Get
            If カレント編集中です = False Then
                Return 宣言.行属性.Aヌル行
            Else
                Dim 行 As 行要素クラス = 行要素_CurrentCell()
                If IsNothing(行) Then
                    Return 宣言.行属性.Aヌル行
                Else
                    Return 行.パブ行属性
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' The flag starts False, so value changes made while the grid is set up are ignored. Double
    ''' buffering cuts flicker from the owner-drawn text. Disabling the clipboard copy mode leaves
    ''' Ctrl+C to the KeyDown handler. The pen is a 1-pixel dashed light-gray line.
    ''' </summary>
    Public Sub New()
        プラ手動で変更中 = False
        基準幅 = 2.5D
        比率1 = 25D
        比率2 = 11D
        比率3 = 10D
        矢印キー直後です = False

        Me.DoubleBuffered = True
        ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        点線 = New Pen(Color.LightGray, 1)
        点線.DashStyle = Drawing2D.DashStyle.Dash
    End Sub

    ''' <summary>
    ''' Rearranges the node's rows: it shows a dialog unless 確認しない is True, in which case it
    ''' rearranges the node directly. Either way it then redraws, resets a shared state object and
    ''' raises an event that passes that object.
    ''' </summary>
    Sub 再配置(Optional 確認しない As Boolean = False)

        If 確認しない = False Then
            Dim frm As New 再配置フォームクラス(参親父)
            frm.ShowDialog()
        Else
            Me.参現在ノード.再配置(参親父)
        End If

        '画面を戻す


        Me.画面更新_表テキスト()


        参安藤さん.初期化()
        RaiseEvent イベント_安藤更新(Me, 参安藤さん)

    End Sub
    ''' <summary>
    ''' Inserts total rows into the node from the current screen, redraws, and records the changed
    ''' state.
    ''' </summary>
    Sub 合計再配置()

        Me.参現在ノード.再配置_合計行挿入_画面から(参親父)
        Me.画面更新_表テキスト()

        '操作はしていないが状態が変わっている
        Me.安藤ログ追加("合計再配置")

    End Sub
#End Region


#Region "選択状態リストの取得と再設定 ……２段階で選択 "
    ''' <summary>
    ''' Gives indices in the order SelectedRows enumerates them, which is not necessarily ascending.
    ''' </summary>
    Public Function リスト取得_選択行リスト() As List(Of Integer)

        Dim 戻りリスト As New List(Of Integer)

        For Each R As DataGridViewRow In SelectedRows
            戻りリスト.Add(R.Index)
        Next

        Return 戻りリスト

    End Function
    ''' <summary>
    ''' First deselects columns 0–9, then scans every cell row by row and collects only selected
    ''' cells in column 10 or later. The result is therefore ordered by row, then by column, and the
    ''' scan costs RowCount × ColumnCount.
    ''' </summary>
    Public Function リスト取得_選択セルリスト() As List(Of セルの記憶)

        '行選択と列選択ができてしまうため、セル選択は分離完了すること。
        Me.セル選択_0から9を選択解除する()

        Dim 戻りリスト As New List(Of セルの記憶)

        For Row As Integer = 0 To Me.RowCount - 1
            For Col As Integer = 0 To Me.ColumnCount - 1
                Dim dgvCell As DataGridViewCell
                dgvCell = Me(Col, Row)
                If dgvCell.Selected = True Then
                    If Col >= 10 Then

                        Dim セル記憶 As New 宣言.セルの記憶
                        セル記憶.行 = Row
                        セル記憶.列 = Col
                        戻りリスト.Add(セル記憶)
                    End If

                End If
            Next
        Next

        Return 戻りリスト
    End Function
    ''' <summary>
    ''' An empty list leaves the selection untouched. Only the first visible entry becomes
    ''' CurrentCell; every entry, hidden ones included, is marked selected.
    ''' </summary>
    Public Sub セル選択_選択セルリスト再選択(ByVal 選択中セルリスト As List(Of セルの記憶))

        If 選択中セルリスト.Count > 0 Then

            Dim c As Boolean = False
            '2017_0708
            '同じセルをふたたび選択するとこの前のセル移動の位置に戻ってしまうので
            '表示中のセルをCurrentCellにする
            For Each セル情報 As 宣言.セルの記憶 In 選択中セルリスト
                If c = False Then
                    If Me(セル情報.列, セル情報.行).Visible = True Then
                        CurrentCell = Me(セル情報.列, セル情報.行)
                        c = True
                    End If
                End If

                Me(セル情報.列, セル情報.行).Selected = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the selection first, so only the listed rows remain selected. Every index must be a
    ''' valid row index.
    ''' </summary>
    Public Sub セル選択_選択行リスト再選択(ByVal 選択行リスト As List(Of Integer))

        Me.ClearSelection()

        For Each r As Integer In 選択行リスト

            Me.Rows(r).Selected = True
        Next

    End Sub

#End Region

#Region "行属性変更 有り"

    ''' <summary>
    ''' A title-row attribute is refused at once. The flag is cleared so the value writes that
    ''' follow skip the manual-edit handlers. Selected rows are collected in ascending order, and
    ''' the lowest one becomes the anchor: with rows 5 and 7 selected, CurrentCell goes to column 10
    ''' of row 5. Rows without a row element are skipped. The method succeeds if at least one row's
    ''' attribute is changed.
    ''' </summary>
    Public Function 行コマンド_属性変更(ByVal 引行属性 As 行属性) As Boolean

        Select Case 引行属性
            Case 行属性.Cタイトル行
                Return False
        End Select

        プラ手動で変更中 = False

        '２段階で選択
        '行選択と列選択ができてしまうため、セル選択は分離完了
        Me.セル選択_0から9を選択解除する()
        Me.セル選択_選択セルを全部行選択する()

        If SelectedRows.Count = 0 Then Return False

#Region "セル選択グループに入っている行数を調べる"

        Dim 選択中行リスト As New List(Of Integer)

        For R As Integer = 0 To RowCount - 1

            If Rows(R).Selected Then
                選択中行リスト.Add(R)
            End If
        Next

#End Region

        If SelectedRows.Count = 0 Then Exit Function

        '作業対象セル行位置
        Dim 目的の行 As Integer = 選択中行リスト(0)
        Dim c As Boolean

        For Each dgvr As DataGridViewRow In SelectedRows

            Dim 行 As Integer = dgvr.Index


            Dim 行データ As 行要素クラス = 指定行要素_行指定(行) '行選択が対象
            If IsNothing(行データ) Then
                Continue For
            End If
            If 参現在ノード.属性セット_ビューから(行, 引行属性, 参親父) Then
                c = True
            End If
        Next

        ' On success the grid is redrawn, the owner is marked edited, and the focus and the row
        ' selection are restored before the event is raised. Otherwise nothing is redrawn and
        ' False is returned.
        If c Then

            画面更新_表テキスト()
            参親父.編集されました = True
            安藤ログ追加("行の属性変更" & 文字列取得_行属性(引行属性))
            Me.ClearSelection()
            Me.CurrentCell = Me(10, 目的の行)

            Me.セル選択_選択行リスト再選択(選択中行リスト)

            RaiseEvent イベント_表コマンドからセル変更した("行の属性変更" & 文字列取得_行属性(引行属性))

            Return True
        Else
            Return False
        End If

    End Function
#End Region

#Region "コマンドバーを使わず直接属性を変更する"
    ''' <summary>
    ''' Inserts a saved child-detail file at one selected row, which must be a blank row. The loop
    ''' keeps the last selected index, which is the only one once a single-row selection has been
    ''' confirmed. An empty path from the file dialog means it was cancelled, and nothing happens.
    ''' </summary>
    Public Sub 行コマンド_読込_子明細_行メニューから()
        Debug.Print("▼コマンド_保存明細書を読込挿入")

        セル選択_0から9を選択解除する()
        セル選択_選択セルを全部行選択する()

        If 判定_行選択状態_単行選択() = False Then

            MsgBox("保存した子明細をファイルから読込します" & vbCrLf &
                   "空白行を選択した状態で実行してください")
            Exit Sub
        End If

#Region "各種データ取得"

        Dim i As Integer
        For Each R As DataGridViewRow In SelectedRows
            i = R.Index
        Next

        Dim r行 As 行要素クラス

        r行 = 指定行要素_行指定(i)

        Select Case r行.パブ行属性
            Case 行属性.B空白行

            Case Else
                MsgBox("保存した子明細をファイルから読込して貼付します" & vbCrLf &
                       "一行の空白行を選択した状態で実行してください")

                Exit Sub

        End Select

#End Region

        Dim fso As New FSOクラス


        Dim ファイルフルパス As String = fso.ファイル開くダイアログからファイル名取得_子明細用(参親父)

        If ファイルフルパス = "" Then Exit Sub

        行コマンド_保存明細書を読込挿入_ファイルパス指定で実行(ファイルフルパス, i, 現在ノードID)

        参親父.安藤初期化()

        MsgBox("明細書ファイルを読み込んで挿入しました")

    End Sub

    ''' <summary>
    ''' Used when starting in child-detail mode: the insert always goes to row 2 under node 0.
    ''' </summary>
    Public Sub 行コマンド_保存明細書を読込挿入_子明細モード起動(ByVal 仮ファイルフルパス As String)
        Me.Rows(2).Selected = True

        Dim 仮行 As Integer = 2
        行コマンド_保存明細書を読込挿入_ファイルパス指定で実行(仮ファイルフルパス, 仮行, 0)

        参親父.安藤初期化()

    End Sub
    ''' <summary>
    ''' Reads the file into a node list and inserts it at 仮行 under the node found by its ID. Only
    ''' when both steps succeed are totals recomputed for 0 and 1, the state reset, the grid redrawn
    ''' and the row reselected; any failure leaves the screen as it was, with no message.
    ''' </summary>
    Public Sub 行コマンド_保存明細書を読込挿入_ファイルパス指定で実行(ByVal 仮ファイルフルパス As String, ByVal 仮行 As Integer, ByVal 仮現在ノードID As Integer)

        Dim fso As New FSOクラス

        Dim 削除せずに残す子明細ノードリスト As New List(Of ノードクラス)

        Dim 開けたらW As Boolean = fso.既存ファイル開く_子明細ファイル(仮ファイルフルパス, 削除せずに残す子明細ノードリスト)

        If 開けたらW Then
            Dim 所属親ノード As ノードクラス = 参親父.指定ノード(仮現在ノードID)

            Dim W As Boolean = 所属親ノード.行コマンド_保存明細書を読込挿入_親父にデータ挿入(仮行, 参親父, 削除せずに残す子明細ノードリスト)
            If W Then
                所属親ノード.起動時処理_合計フル更新(0, 参親父)
                所属親ノード.起動時処理_合計フル更新(1, 参親父)

                参親父.安藤初期化()
                画面更新_表テキスト()
                参親父.編集されました = True

                Me.ClearSelection()
                Me.CurrentCell = Me(10, 仮行)

                Me.Rows(仮行).Selected = True
            End If
        End If


    End Sub
#End Region

    ''' <summary>
    ''' Copies one parent row (attribute H代価行 or G親行) together with its whole child subtree to the
    ''' clipboard file at the fixed path. A child ID of -2 means no child detail exists, so nothing
    ''' is written.
    ''' </summary>
    Public Sub 行コマンド_親行コピー()

        Me.セル選択_選択セルを全部行選択する()

        If 判定_行選択状態_単行選択() = False Then

            MsgBox("親行をコピーします" & vbCrLf &
                   "一行の親行を選択した状態で実行してください")
            Exit Sub
        End If

#Region "各種データ取得"

        Dim 現在行index As Integer
        For Each R As DataGridViewRow In SelectedRows
            現在行index = R.Index
        Next

        Dim r行 As 行要素クラス

        r行 = 指定行要素_行指定(現在行index)

        Select Case r行.パブ行属性
            Case 行属性.H代価行, 行属性.G親行

            Case Else

                MsgBox("親行ではありません")
                Exit Sub

        End Select

#End Region

        Dim fso As New FSOクラス

        Dim 戻りパス As String = 宣言.パス_クリップボード明細ファイルフルパス()

        ''****************************************************************''
        ''************************* ここから親行コピー ここから*************''
        ''****************************************************************''

#Region "親行の子明細をコピーしてクリップボード/コピー/を作り、クリップボード明細書として保存"

        Dim cl親行のクリップボードデータ As New 親行クリップボードクラス

        ' Deep copies are saved, so later edits to the live row or nodes cannot change what a
        ' paste will load.
        cl親行のクリップボードデータ.トップ行要素 = 拡張.深コピ(Of 行要素クラス)(r行)


        Dim i子明細ノードid As Integer = cl親行のクリップボードデータ.トップ行要素.子明細ID

        If i子明細ノードid = -2 Then
            MsgBox("子明細が作成されていません")
            Exit Sub
        End If


#Region "親行の全データをコピー供給させる変数として別に取りに行く"
        Dim p現在ノードの親行の全データのリスト取得 As List(Of ノードクラス)
        ' Collects every node under the child node, separate-sheet details included, which is the
        ' full subtree that paste rebuilds.
        p現在ノードの親行の全データのリスト取得 = 参親父.リスト取得_指定ノード以下ノードリスト(i子明細ノードid, False, 宣言.別紙明細は.通常と別紙全部)
#End Region


        cl親行のクリップボードデータ.ノードリスト = 拡張.深コピ(Of List(Of ノードクラス))(p現在ノードの親行の全データのリスト取得)

        Dim 親行クリップボードファイル保存成功 As Boolean = fso.ファイル保存_クリップボード親行(戻りパス, cl親行のクリップボードデータ)


#End Region


        ''****************************************************************''
        ''************************* ここまで親行コピー ここまで*************''
        ''****************************************************************''

    End Sub

    ''' <summary>
    ''' Pastes the parent row saved by the copy command into a single blank row. The clipboard file
    ''' must already exist. The selected row indices are taken before the insert, so the same
    ''' positions are reselected afterwards.
    ''' </summary>
    Public Sub 行コマンド_親行貼り付け()
        Debug.Print("▼コマンド_保存明細書を読込挿入")

        '保存済みのクリップボード明細をディスクから読み込んで挿入する

        Dim ファイルフルパス As String = 宣言.パス_クリップボード明細ファイルフルパス()

        セル選択_0から9を選択解除する()
        セル選択_選択セルを全部行選択する()

        If 標準.判定_ファイルは存在します(ファイルフルパス) = False Then
            MsgBox("子明細行コピーがされていません")
            Exit Sub
        End If

        If 判定_行選択状態_単行選択() = False Then

            MsgBox("子明細行を貼付します" & vbCrLf &
                   "空白行を選択した状態で実行してください")
            Exit Sub
        End If

#Region "各種データ取得"

        Dim i As Integer
        For Each R As DataGridViewRow In SelectedRows
            i = R.Index
        Next

        Dim r行 As 行要素クラス

        r行 = 指定行要素_行指定(i)

        Select Case r行.パブ行属性
            Case 行属性.B空白行

            Case Else
                MsgBox("空白行に貼り付けてください", MsgBoxStyle.Exclamation)
                Exit Sub

        End Select

        '選択行リスト再選択に使う
        Dim 選択中行リスト As New List(Of Integer)

        For R As Integer = 0 To RowCount - 1

            If Rows(R).Selected Then
                選択中行リスト.Add(R)
            End If
        Next

#End Region
        If SelectedRows.Count = 0 Then Exit Sub


        Dim fso As New FSOクラス

        Dim cl親行のクリップボードデータ As New 親行クリップボードクラス

        Dim 開けたらW As Boolean = fso.既存ファイル開く_クリップボード明細(ファイルフルパス, cl親行のクリップボードデータ)

        If 開けたらW Then
            Dim 所属親ノード As ノードクラス = 参親父.指定ノード(現在ノードID)

            ' On success the totals for 0 and 1 are recomputed before the redraw, so the redrawn
            ' grid shows the updated totals. A failure to read or to insert only beeps.
            Dim W As Boolean = 所属親ノード.行コマンド_親行貼付_親父にデータ挿入(i, 参親父, cl親行のクリップボードデータ)
            If W Then
                所属親ノード.起動時処理_合計フル更新(0, 参親父)
                所属親ノード.起動時処理_合計フル更新(1, 参親父)
                画面更新_表テキスト()
                参親父.編集されました = True
                参親父.安藤初期化()
                Me.ClearSelection()
                Me.CurrentCell = Me(10, i)
                セル選択_選択行リスト再選択(選択中行リスト)
            Else
                Beep()
            End If
        Else
            Beep()

            Exit Sub
        End If

    End Sub


End Class
