Imports System.Windows.Forms.DataGridView

Partial Public Class _表画面クラス
    Inherits DataGridView

#Region "プロパティ"

#End Region

#Region "イベント"

    ''' <summary>
    ''' 行属性クリック時のイベント
    '''新規追加イベント
    ''' </summary>
    ''' <param name="引d行">行の情報</param>
    Public Sub Call_新規追加イベント(ByVal 引d行 As 行要素クラス)
        ' Raises the same event that 次のセルに移動する raises when a move would go past the last grid row,
        ' so the handlers of that event also serve this call.
        RaiseEvent イベント_行が足りなくなりました()
    End Sub
#End Region

#Region "コマンド関係"


    ''' <summary>
    ''' Runs in this order: drop columns 0 to 9 from the selection, widen the rest to whole rows,
    ''' confirm if parent or 代価 rows are involved, reset each row to a blank row, then redraw, mark
    ''' as edited, log, and restore the cursor and selection. The rows stay where they are; only
    ''' their content and attribute change.
    ''' </summary>
    Public Sub 行コマンド_行をクリア()

        セル選択_0から9を選択解除する()
        セル選択_選択セルを全部行選択する()
        ' Widening to rows happens first, so a selection made only of cells in columns 0 to 9 ends
        ' up empty here and nothing is cleared.
        If SelectedRows.Count = 0 Then Exit Sub

        Dim list行idx As New List(Of Integer)
        For Each d行 As DataGridViewRow In SelectedRows
            list行idx.Add(d行.Index)
        Next

        ' This is the first entry of SelectedRows. Its row gets the current cell afterwards, in
        ' column 10, the first column past the 0 to 9 range that the selection helpers drop.
        Dim r行idx As Integer = list行idx(0)

        ' G親行 and H代価行 rows are the ones the prompt below treats as having child detail rows. One
        ' such row among the selection is enough to require confirmation.
        Dim b子明細あり As Boolean = False
        For n As Integer = list行idx.Count - 1 To 0 Step -1
            Dim d行idx As Integer = list行idx(n)
            Select Case 参現在ノード.行要素リスト(d行idx).パブ行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    b子明細あり = True
            End Select
        Next

        ' Two Yes/No prompts follow each other. Any answer other than Yes at either prompt ends
        ' the command before any row is changed.
        If b子明細あり Then
            If MsgBox("指定行に子明細行がありますがクリアしてもよろしいですか?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            If MsgBox("復元できませんがよろしいですか?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        End If

        ' Each selected row is reset through 属性セット_ビューから with B空白行. No row is removed here, unlike
        ' 行コマンド_行を削除.
        For Each d行 As DataGridViewRow In SelectedRows
            参現在ノード.属性セット_ビューから(d行.Index, 宣言.行属性.B空白行, 参親父) 'クリア行設定
        Next

        ClearSelection()

        画面更新_表テキスト(False)
        参親父.編集されました = True

        安藤ログ追加("行をクリア")

        Me.ClearSelection()

        ' The current cell is set first and the saved rows are selected again afterwards, so the
        ' final selection is the set of rows that were cleared.
        CurrentCell = Item(10, r行idx)

        セル選択_選択行リスト再選択(list行idx)

    End Sub

    ''' <summary>
    ''' Same steps as 行コマンド_行をクリア, except that rows are removed from the node instead of being
    ''' blanked, and title rows are left in place.
    ''' </summary>
    Public Sub 行コマンド_行を削除()
        System.Diagnostics.Debug.Print("表　行を削除")

        セル選択_0から9を選択解除する()
        セル選択_選択セルを全部行選択する()
        If SelectedRows.Count = 0 Then Exit Sub

        Dim list行idx As New List(Of Integer)
        For Each d行 As DataGridViewRow In SelectedRows
            list行idx.Add(d行.Index)
        Next

        Dim list行idx_廃止 As New List(Of Integer)
        ' Indexes are read over the node's row count, not over the grid's RowCount, so the grid
        ' must have at least as many rows as the node. The list comes out in ascending order.
        For n As Integer = 0 To 現在行要素リストcount() - 1
            If Me.Rows(n).Selected Then
                list行idx_廃止.Add(n)
            End If
        Next

        ' The list is ascending, so its last entry is the lowest selected row on screen, and the
        ' cursor returns there.
        Dim r行idx As Integer = list行idx_廃止(list行idx_廃止.Count - 1)

        Dim b子明細あり As Boolean = False
        For n As Integer = list行idx_廃止.Count - 1 To 0 Step -1
            Dim d行idx As Integer = list行idx_廃止(n)
            Select Case 参現在ノード.行要素リスト(d行idx).パブ行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    b子明細あり = True
            End Select
        Next

        If b子明細あり Then
            If MsgBox("指定行に子明細行がありますが削除してもよろしいですか?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            If MsgBox("復元できませんがよろしいですか?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        End If

        ' Rows are deleted from the bottom up, so the indexes still waiting in the list stay
        ' valid. For example, with rows 3 and 5 selected, row 5 goes first; deleting row 3 first
        ' would move the old row 5 to index 4. Each deletion is followed by 新しい空行要素追加_個数指定_ID付与
        ' with a count of 1.
        For n As Integer = list行idx_廃止.Count - 1 To 0 Step -1
            Dim d行idx As Integer = list行idx_廃止(n)
            ' Cタイトル行 rows are skipped, so a selection that includes a title row deletes only the
            ' other rows.
            If 参現在ノード.行要素リスト(d行idx).パブ行属性 = 宣言.行属性.Cタイトル行 Then Continue For
            System.Diagnostics.Debug.Print("ノードで行を削除　　削除IDは" & CStr(d行idx))
            参現在ノード.行削除(d行idx)
            参現在ノード.新しい空行要素追加_個数指定_ID付与(1)
        Next


        画面更新_表テキスト(False)
        参親父.編集されました = True


        安藤ログ追加("行を削除")

        Me.ClearSelection()
        CurrentCell = Item(10, r行idx)

        セル選択_選択行リスト再選択(list行idx)

    End Sub

    ''' <summary>
    ''' Counts the rows in the node's own list, which can differ from the grid's RowCount.
    ''' </summary>
    Public Function 現在行要素リストcount() As Integer
        Return 参現在ノード.行要素リスト.Count
    End Function


    Public Function リスト取得_現在行要素リスト() As List(Of 行要素クラス)
        Return 参現在ノード.行要素リスト
    End Function


    ''' <summary>
    ''' True when any row is fully selected, or when any selected cell lies in column 10 or later.
    ''' It is False with nothing selected, or when only cells in columns 0 to 9 are selected. For
    ''' example, one selected cell in column 3 gives False, and a cell in column 11 gives True.
    ''' </summary>
    Public ReadOnly Property カレント編集中です As Boolean
        Get
            If 判定_行選択中です() Then
                Return True
            Else
                If Me.SelectedCells.Count = 0 Then   '_表示が切り替わったとき数量欄が0でコラプスしているのを防ぐ
                    Return False
                Else
                    For Each c As DataGridViewCell In SelectedCells
                        If c.ColumnIndex > 9 Then
                            Return True
                        End If
                    Next
                    Return False
                End If
            End If

        End Get

    End Property

    ''' <summary>
    ''' Returns Nothing unless カレント編集中です is True and the current row index lies from 0 to 最大行idx, so
    ''' a grid row past the node's last row gives Nothing.
    ''' </summary>
    Public Function 行要素_CurrentCell() As 行要素クラス
        If カレント編集中です = False Then
            Return Nothing
        End If

        Dim r行idx As Integer = CurrentCell.RowIndex

        If r行idx > 参現在ノード.最大行idx Then Return Nothing
        If r行idx < 0 Then Return Nothing

        Return 参現在ノード.行要素リスト(r行idx)

    End Function

    ''' <summary>
    ''' Each selected row gets a blank row inserted at its index, which pushes it and the rows below
    ''' it down. Contiguous runs are inserted as one block per run. Other selections are inserted
    ''' one row at a time. The selection is widened to whole rows first.
    ''' </summary>
    Public Sub 行コマンド_行を挿入()

        セル選択_選択セルを全部行選択する()

        If 判定_行選択中です() = False Then
            MsgBox("行を挿入します。" & vbCrLf & "行選択状態で実行してください")
            Exit Sub
        End If

        プラ手動で変更中 = False

        Dim list行選択idx As New List(Of Integer)

        ' The scan runs bottom up, so the last entry of this list is the topmost selected row,
        ' which then receives the cursor.
        For n As Integer = Me.RowCount - 1 To 0 Step -1
            If Me.Rows(n).Selected Then
                list行選択idx.Add(n)
            End If
        Next

        Dim r行idx As Integer = list行選択idx(list行選択idx.Count - 1)

        ' Scanning upward, each selected row extends the current run and moves r上idx to that row.
        ' The first unselected row above the run triggers the insert at r上idx. For example, rows
        ' 4, 5 and 6 selected give counts 1, 2, 3 and tops 6, 5, 4; row 3 then inserts 3 blank
        ' rows at index 4.
        If 判定_行選択状態_連続複数行() Then

            Dim r上idx As Integer = 0
            Dim r挿入行数 As Integer = 0
            Dim b加算中 As Boolean = False
            For n As Integer = Me.RowCount - 1 To 0 Step -1
                If Me.Rows(n).Selected Then
                    r上idx = n
                    If b加算中 Then
                        r挿入行数 += 1
                    Else
                        r挿入行数 = 1
                    End If
                    b加算中 = True

                    ' A run that reaches row 0 has no unselected row above it to trigger the
                    ' insert, so it is inserted here instead.
                    If n = 0 Then   '一番上まで行った場合
                        If r挿入行数 > 0 Then
                            参現在ノード.新しい行要素挿入_指定行_ID付与_リストadd_指定行数(宣言.行属性.B空白行, r上idx, r挿入行数)
                            ' For each inserted row, a blank last row is dropped so the node keeps
                            ' its length. If the last row is not blank, 再配置_行数整理 is called
                            ' instead.
                            For m As Integer = 1 To r挿入行数
                                If 行要素_現在ノードの最終行.パブ行属性 = 宣言.行属性.B空白行 Then
                                    参現在ノード.行要素リスト.RemoveAt(参現在ノード.最大行idx)
                                Else
                                    参現在ノード.再配置_行数整理(参親父)
                                End If
                            Next
                        End If
                    End If
                Else
                    ' The counters are reset after the insert, so the next run above starts again
                    ' from zero.
                    If r挿入行数 > 0 Then
                        参現在ノード.新しい行要素挿入_指定行_ID付与_リストadd_指定行数(宣言.行属性.B空白行, r上idx, r挿入行数)
                        For m As Integer = 1 To r挿入行数
                            If 行要素_現在ノードの最終行.パブ行属性 = 宣言.行属性.B空白行 Then
                                参現在ノード.行要素リスト.RemoveAt(参現在ノード.最大行idx)
                            Else
                                参現在ノード.再配置_行数整理(参親父)
                            End If
                        Next
                    End If
                    b加算中 = False
                    r挿入行数 = 0
                    r上idx = 0
                End If
            Next

        Else   '非連続
            ' Rows are handled from the bottom up, so an insert below never moves a selected row
            ' that is still waiting above it.
            For n As Integer = Me.RowCount - 1 To 0 Step -1
                If Me.Rows(n).Selected Then
                    参現在ノード.新しい行要素挿入_指定行_ID付与_リストadd_指定行数(宣言.行属性.B空白行, n, 1)
                    If 行要素_現在ノードの最終行.パブ行属性 = 宣言.行属性.B空白行 Then
                        参現在ノード.行要素リスト.RemoveAt(参現在ノード.最大行idx)
                    Else
                        参現在ノード.再配置_行数整理(参親父)
                    End If
                End If
            Next
        End If

        画面更新_表テキスト(False)

        安藤ログ追加("行を挿入")

        Me.ClearSelection()

        Me.CurrentCell = Item(10, r行idx)

        セル選択_選択行リスト再選択(list行選択idx)
    End Sub

    ''' <summary>
    ''' 最大行idx is the index of the last element, so the node must hold at least one row.
    ''' </summary>
    Public Function 行要素_現在ノードの最終行() As 行要素クラス

        Return 参現在ノード.行要素リスト(参現在ノード.最大行idx)

    End Function

    Public Function 行要素_現在ノードのトップ行() As 行要素クラス

        Return 参現在ノード.行要素リスト(0)

    End Function

    ''' <summary>
    ''' Rows are only added to the selection here, never removed. The indexes are collected first,
    ''' so SelectedCells is not changed while it is being enumerated.
    ''' </summary>
    Public Sub セル選択_選択中のセルを行選択する()
        Debug.Print("●選択中のセルを行選択する")
        If SelectedCells.Count < 1 Then Return

        Dim list行idx As New List(Of Integer)

        For Each c As DataGridViewCell In SelectedCells
            list行idx.Add(c.RowIndex)
        Next

        For Each i As Integer In list行idx
            Me.Rows(i).Selected = True
        Next
    End Sub


#End Region

#Region "テキスト変更"


    Sub dgv_CellMouseClick(
             ByVal sender As System.Object,
            ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Me.CellMouseClick

        ' Header clicks report -1 for the column or the row and are ignored.
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim 現セル As DataGridViewCell = Me.Item(e.ColumnIndex, e.RowIndex)
        If e.Button = Windows.Forms.MouseButtons.Right Then

            If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then

                Dim 列単位0 As Integer = 参親父._単位列0
                Dim 列数量0 As Integer = 参親父._数量列0
                Dim 列単位1 As Integer = 参親父._単位列1
                Dim 列数量1 As Integer = 参親父._数量列1

                Select Case e.ColumnIndex
                    ' Right-clicking column 0 or the attribute column keeps a row that is already
                    ' selected. If any cell of columns 10 to 22 in that row is selected, the whole
                    ' selection is widened to rows. Otherwise only this row is selected. Either
                    ' way the row menu event follows.
                    Case 0, 宣言.表1.表_MM行属性列
                        If Me.Rows(e.RowIndex).Selected Then
                        Else
                            Dim _check_セレクセル含む As Boolean = False
                            For i1 As Integer = 10 To 22
                                If Me.Item(i1, e.RowIndex).Selected Then
                                    _check_セレクセル含む = True
                                End If
                            Next
                            If _check_セレクセル含む = True Then
                                セル選択_選択セルを全部行選択する()
                            Else
                                Me.ClearSelection()
                                Me.CurrentCell = Item(10, e.RowIndex)
                                Rows(e.RowIndex).Selected = True
                            End If
                        End If
                        RaiseEvent イベント_行メニュークリックされた(現セル, e.RowIndex, e.ColumnIndex)
                    ' Case values are tried in order, so a unit column that equals 0 or the
                    ' attribute column is taken by the row-menu case above. In a unit column, only
                    ' the clicked cell stays selected.
                    Case 列単位0, 列単位1
                        Me.ClearSelection()
                        現セル.Selected = True
                        RaiseEvent イベント_単位が右クリックされた(現セル, e.RowIndex, e.ColumnIndex)

                    Case Else
                        '一般セルの場合

                        If Me.Rows(e.RowIndex).Selected Then
                            '選択中の行の場合
                            RaiseEvent イベント_行メニュークリックされた(現セル, e.RowIndex, e.ColumnIndex)
                        Else
                            ' A click outside the current selection replaces it with the clicked
                            ' cell. A click inside it keeps the selection but drops columns 0 to
                            ' 9, and stops if nothing is left.
                            If 現セル.Selected = False Then


                                Me.ClearSelection()
                                現セル.Selected = True        '現在選択しているセルが対象セルと違っているとき
                                Me.CurrentCell = 現セル


                                If IsNothing(CurrentCell) Then Exit Sub     '列が隠されているとエラー
                            ElseIf 現セル.Selected Then
                                セル選択_0から9を選択解除する()
                                If Me.SelectedCells.Count = 0 Then Exit Sub
                            End If


                            System.Diagnostics.Debug.Print("表が右クリックされた")
                            RaiseEvent イベント_一般セルが右クリックされた(現セル, e.RowIndex, e.ColumnIndex)
                        End If
                End Select
            End If

        Else

            Select Case e.ColumnIndex
                Case 0
                    セル選択_選択中のセルを行選択する()

                Case 宣言.表1.表_MM行属性列  '行属性クリック時
                    セル選択_選択中のセルを行選択する()
                    Dim x座標 As Integer, y座標 As Integer
                    With Windows.Forms.Cursor.Position
                        x座標 = .X
                        y座標 = .Y
                    End With


                    ' The cursor's screen position is turned into grid client coordinates, and the
                    ' cell rectangle's origin is subtracted to get the point inside the cell.
                    Dim _クリックポインドのクライアント座標 As Point = Me.PointToClient(New Point(x座標, y座標))
                    Dim _セル座標 As New Point

                    Dim _rect123 As Rectangle = Me.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)

                    Dim _クライアント基点_セル相対原点 As Point = _rect123.Location
                    _セル座標 = _クリックポインドのクライアント座標 - _クライアント基点_セル相対原点
                    セル選択_選択中のセルを行選択する()
                    ' The upper half opens ふせん, except on a blank row. For example, with a cell
                    ' height of 22, Y = 8 is under 11, so it counts as the upper half. The lower
                    ' half always raises the attribute event.
                    If _セル座標.Y < _rect123.Height / 2 Then
                        Select Case 指定行要素_行指定(e.RowIndex).パブ行属性
                            Case 宣言.行属性.B空白行

                                RaiseEvent イベント_行属性クリックされた(現セル, e.RowIndex, e.ColumnIndex)
                            Case Else

                                RaiseEvent イベント_ふせんクリックされた(現セル, e.RowIndex, e.ColumnIndex)
                        End Select

                    Else
                        RaiseEvent イベント_行属性クリックされた(現セル, e.RowIndex, e.ColumnIndex)
                    End If

            End Select
        End If
        Debug.Print("セルマウスクリック" & Me.CurrentCell.ToString)

    End Sub

    ''' <summary>
    ''' Many commands call this to turn a cell selection into a row selection. Exit For lists each
    ''' row once, at its first selected cell from column 10 on. With nothing left after dropping
    ''' columns 0 to 9, the current cell is cleared.
    ''' </summary>
    Public Sub セル選択_選択セルを全部行選択する()
        セル選択_0から9を選択解除する()

        If Me.SelectedCells.Count = 0 Then
            Me.CurrentCell = Nothing
            Exit Sub
        End If

        Dim list選択行index As New List(Of Integer)

        For n行 As Integer = 0 To Me.Rows.Count - 1
            For n列 As Integer = 10 To Me.Columns.Count - 1
                If Me.Item(n列, n行).Selected = True Then
                    list選択行index.Add(n行)
                    Exit For
                End If
            Next
        Next

        For Each idx As Integer In list選択行index
            If Me.Rows(idx).Selected = False Then
                Me.Rows(idx).Selected = True
            End If

        Next


    End Sub

    ''' <summary>
    '''文字列を行についてコピーする（連続）
    ''' </summary>
    ''' <param name="文字列"></param>
    ''' <remarks></remarks>
    Public Sub 単位セット(ByVal 文字列 As String)
        セル選択_0から9を選択解除する()
        ' Works only when exactly one cell outside columns 0 to 9 is selected. The scan below then
        ' finds that single cell and writes the text into its row and column through 外部からの文字列セット.
        If Me.SelectedCells.Count <> 1 Then Exit Sub

        For 行 As Integer = 0 To Me.RowCount - 1
            For 列 As Integer = 0 To ColumnCount - 1
                Dim _c As DataGridViewCell = Item(列, 行)
                If _c.Selected Then
                    Dim r行idx As Integer = _c.RowIndex
                    Dim r列idx As Integer = _c.ColumnIndex
                    参現在ノード.指定行要素_行指定(行).外部からの文字列セット(文字列, 列, 参親父)
                    画面更新_表テキスト(True)
                    参親父.編集されました = True
                    ' The cursor is put back only if that cell is still visible after the redraw.
                    If Item(r列idx, r行idx).Visible Then
                        Me.CurrentCell = Item(r列idx, r行idx)
                    End If
                End If
            Next
        Next


    End Sub


    ''' <summary>
    ''' Same selection steps as the other row commands. Every selected row gets its ふせん1から8 value
    ''' set to 引idx, and the log entry goes straight to 参安藤さん.ログ追加 with an empty text.
    ''' </summary>
    Public Sub 行コマンド_ふせんセット(ByVal 引idx As Integer)

        セル選択_0から9を選択解除する()
        セル選択_選択セルを全部行選択する()
        If SelectedRows.Count = 0 Then Exit Sub

        Dim list行idx As New List(Of Integer)
        For Each d行 As DataGridViewRow In SelectedRows
            list行idx.Add(d行.Index)
        Next
        Dim r行idx As Integer = list行idx(0)

        For Each d行 As DataGridViewRow In SelectedRows
            参現在ノード.指定行要素_行指定(d行.Index).ふせん1から8 = 引idx
        Next
        画面更新_表テキスト(True)
        参親父.編集されました = True
        参安藤さん.ログ追加(参現在ノード, "")

        Me.ClearSelection()

        CurrentCell = Item(10, r行idx)

        セル選択_選択行リスト再選択(list行idx)
    End Sub

    Private Sub _表画面クラス_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles Me.EditingControlShowing

        Debug.Print("_表画面クラス_EditingControlShowing　通常行、代価行　は数量編集時書式設定")

        ' While a quantity cell of an E通常行 or H代価行 row is being edited, it is shown black and
        ' bottom-right. _表画面クラス_CellEndEdit turns it back to white and top-right.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then

            If CurrentCell Is Nothing Then Exit Sub
            Select Case 行属性_CurrentCell
                Case 宣言.行属性.E通常行, 宣言.行属性.H代価行
                    Select Case CurrentCell.ColumnIndex
                        Case 参親父._数量列0, 参親父._数量列1
                            e.CellStyle.ForeColor = Color.Black
                            e.CellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                    End Select

            End Select

            Dim t As DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            ' The grid can hand out the same editing control again, so the handler is removed
            ' before it is added. This keeps exactly one subscription.
            RemoveHandler t.PreviewKeyDown, AddressOf Button1_PreviewKeyDown
            AddHandler t.PreviewKeyDown, AddressOf Button1_PreviewKeyDown


        End If

    End Sub

#End Region


#Region "矢印キー直後"


    ''' <summary>
    ''' Any key resets the flag, so it stays True only when the latest key pressed in the text
    ''' editor was an arrow key.
    ''' </summary>
    Private Sub Button1_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs)

        矢印キー直後です = False
        Select Case e.KeyCode
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down


                矢印キー直後です = True
                Debug.Print("A")


        End Select
    End Sub

    Private Sub _表画面クラス_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles Me.CellBeginEdit
        Dim ボ As セルボックスクラス = Nothing
        If CurrentCell Is Nothing Then Exit Sub

        Dim r行idx As Integer = CurrentCell.RowIndex
        Dim r列idx As Integer = CurrentCell.ColumnIndex
        Dim 現セル As DataGridViewCell = Item(r列idx, r行idx)
        Dim d行要素 As 行要素クラス = 指定行要素_行指定(r行idx)

        ' Read-only cells are cancelled before any editor opens.
        If d行要素.読取専用(r列idx, 参親父) Then
            e.Cancel = True
            Exit Sub
        End If
        ' Cell input type B (共有メモリ.新セルモード) types in the grid's own cell; type A opens the popup editor.
        If 共有メモリ.新セルモード Then Exit Sub

        Dim 数量列0 As Integer = 参親父._数量列0
        Dim 数量列1 As Integer = 参親父._数量列1

        ' Only these text and number columns use the popup editing path. Every other column keeps
        ' the grid's own editing.
        Select Case r列idx
            Case 11, 12, 数量列0, 15, 16, 数量列1, 20, 21, 17, _
                  22
                Dim p四隅1 As Point = Me.PointToScreen(New Point(0, 0))    'クリック位置をディスプレイ座標に変換
                Dim r四隅2 As Rectangle = Me.GetCellDisplayRectangle(r列idx, r行idx, False)  'セルの大きさを取得
                ' The box's screen position is the grid's screen origin plus the cell's top-left
                ' corner. For example, a grid at (100, 200) and a cell at (300, 40) give (400,
                ' 240).
                Dim p四隅3 As Point = New Point(r四隅2.Left + p四隅1.X, r四隅2.Top + p四隅1.Y)   'セル左上点をディスプレイ座標に

                Dim fsize = 参親父.アプリ設定.フォント_文字サイズ_画面
                Select Case r列idx
                    Case 11
                        e.Cancel = True


                        ' When the name is joined with the specification, or the column is shown
                        ' shrunk, the box is twice the cell width.
                        If d行要素.名称と仕様を連結する Or d行要素.書式_縮小表示する_列指定(r列idx, 参親父) Then       '連結の時の特別処理
                            Dim s1 As New Size(r四隅2.Width * 2, r四隅2.Height)
                            ボ = New セルボックスクラス(d行要素._名称, p四隅3, s1, False, fsize)
                        Else
                            Dim s適正 As New Size(r四隅2.Width, r四隅2.Height)
                            ボ = New セルボックスクラス(d行要素._名称, p四隅3, s適正, False, fsize)
                        End If
                    Case 12
                        e.Cancel = True
                        If d行要素.書式_縮小表示する_列指定(r列idx, 参親父) Then    '連結の時の特別処理
                            Dim s1 As New Size(r四隅2.Width * 2, r四隅2.Height)
                            ボ = New セルボックスクラス(d行要素._仕様, p四隅3, s1, False, fsize)
                        Else
                            Dim s適正 As New Size(r四隅2.Width, r四隅2.Height)
                            ボ = New セルボックスクラス(d行要素._仕様, p四隅3, s適正, False, fsize)
                        End If
                    Case 17
                        e.Cancel = True
                        Dim s適正 As New Size(r四隅2.Width, r四隅2.Height)
                        ボ = New セルボックスクラス(d行要素._備考(0), p四隅3, s適正, False, fsize)
                    Case 22
                        e.Cancel = True
                        Dim s適正 As New Size(r四隅2.Width, r四隅2.Height)
                        ボ = New セルボックスクラス(d行要素._備考(1), p四隅3, s適正, False, fsize)

                    Case 数量列0, 15, 16, 数量列1, 20, 21
                        ' A formula is edited in the popup, starting from 数値編集用文字列. A plain number
                        ' is left to the grid's in-place editor, with only the quantity colours
                        ' changed.
                        If d行要素.判定_文字列計算式です(r列idx, 参親父) Then  '計算式の時
                            e.Cancel = True
                            Dim s適正 As New Size(r四隅2.Width, r四隅2.Height)

                            Dim str初期 As String = d行要素.数値編集用文字列(r列idx, 参親父)
                            ボ = New セルボックスクラス(str初期, p四隅3, s適正, False, fsize)
                        Else
                            Select Case r列idx
                                Case 数量列0, 数量列1                                '数量欄カラーチェンジ
                                    Me.CurrentCell.Style.ForeColor = Color.Black
                                    Me.CurrentCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                            End Select

                            Exit Sub
                        End If
                End Select
                ボ.ShowDialog()

                ' The node, the screen, the log and the change event are updated only when the box
                ' reports a change. Closing it unchanged leaves the row untouched.
                If ボ.変更されました Then
                    参現在ノード.セルデータ更新_手入力でセル変更(r行idx, r列idx, ボ.結果文字列, 参親父)
                    画面更新_表テキスト(True)
                    安藤ログ追加("セル文字編集")
                    RaiseEvent イベント_表コマンドからセル変更した("セル文字編集")
                End If

                ' After the box closes, the cursor moves according to its flags. Next, up and down
                ' are checked in that order, then a click outside the box picks the cell under the
                ' mouse; otherwise the cursor stays on the edited cell.
                If ボ.次のセルに移動せよ Then
                    Call 次のセルに移動する(r列idx, r行idx)

                ElseIf ボ.上のセルに移動せよ Then
                    Call 上のセルに移動する(r列idx, r行idx)

                ElseIf ボ.下のセルに移動せよ Then
                    Call 下のセルに移動する(r列idx, r行idx)

                Else  'デフォルトに戻す
                    If ボ.範囲外クリックで移動 Then
                        Call Me.マウス位置セルをカレントセルにする()
                    Else
                        Me.CurrentCell = Item(r列idx, r行idx)
                    End If
                End If
                ボ.Dispose()
            Case Else
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Row 0 has no row above it, so the cursor stays where it is.
    ''' </summary>
    Public Sub 上のセルに移動する(ByVal 今列 As Integer, ByVal 今行 As Integer)
        Me.ClearSelection()

        If 今行 = 0 Then
            Me.CurrentCell = Item(今列, 今行)
            Exit Sub
        End If

        Me.CurrentCell = Item(今列, 今行 - 1)
    End Sub

    ''' <summary>
    ''' On the last row the cursor stays where it is.
    ''' </summary>
    Public Sub 下のセルに移動する(ByVal 今列 As Integer, ByVal 今行 As Integer)
        Me.ClearSelection()

        If Me.RowCount - 1 >= 今行 + 1 Then
            Me.CurrentCell = Item(今列, 今行 + 1)
        Else
            Me.CurrentCell = Item(今列, 今行)
        End If
    End Sub

    ''' <summary>
    ''' With the move-right setting, the cursor goes one column right. Past the last column, or onto
    ''' a hidden column, it wraps to column 10 of the next row. For example, with columns 0 to 22,
    ''' column 22 wraps to column 10 one row down. Without the setting it moves straight down. With
    ''' no next row it stays and raises the row-shortage event.
    ''' </summary>
    Public Sub 次のセルに移動する(ByVal 今列 As Integer, ByVal 今行 As Integer)
        Dim n列 As Integer = 今列
        Dim n行 As Integer = 今行

        Me.ClearSelection()

        If 参親父.ポプリ設定.動作設定_右移動します Then
            n列 = 今列 + 1

            If Me.Columns.Count - 1 < n列 Then                       '定義名列の時
                n列 = 10
                n行 = 今行 + 1

                If Me.RowCount - 1 >= n行 Then
                    Me.CurrentCell = Item(n列, n行)
                Else
                    Me.CurrentCell = Item(今列, 今行)
                    RaiseEvent イベント_行が足りなくなりました()
                End If
            ElseIf Item(n列, n行).Visible Then
                Me.CurrentCell = Item(n列, n行)
            Else
                n列 = 10                                            '定義名列の時
                n行 = 今行 + 1

                If Me.RowCount - 1 >= n行 Then
                    Me.CurrentCell = Item(n列, n行)
                Else
                    Me.CurrentCell = Item(今列, 今行)
                    RaiseEvent イベント_行が足りなくなりました()
                End If
            End If
        Else

            n行 = 今行 + 1

            If Me.RowCount - 1 >= n行 Then
                Me.CurrentCell = Item(n列, n行)
            Else
                Me.CurrentCell = Item(今列, 今行)
                Item(今列, 今行).Selected = True
                RaiseEvent イベント_行が足りなくなりました()
            End If
        End If


    End Sub

    Private Sub _表画面クラス_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellEndEdit
        Debug.Print("_表画面クラス_CellEndEdit　数量の場合は色を元に戻す")
        If CurrentCell Is Nothing Then Exit Sub

        Dim 数量列0 As Integer = 参親父._数量列0
        Dim 数量列1 As Integer = 参親父._数量列1

        ' The column is read from CurrentCell, not from e, so the colour is restored on whichever
        ' cell is current when the edit ends.
        Select Case CurrentCell.ColumnIndex
            Case 数量列0, 数量列1                                '数量欄カラーチェンジ
                CurrentCell.Style.ForeColor = Color.White
                CurrentCell.Style.Alignment = DataGridViewContentAlignment.TopRight

        End Select

    End Sub

    Public Sub マウス位置セルをカレントセルにする()

        ' Only a hit on a cell moves the cursor. Headers and empty space leave it where it is.
        Dim HitInfo As HitTestInfo = Me.HitTest(座標クラス.座標取得_指定コントロール基点_マウス位置(Me).X, 座標クラス.座標取得_指定コントロール基点_マウス位置(Me).Y)
        Select Case HitInfo.Type
            Case DataGridViewHitTestType.Cell

                Me.CurrentCell = Item(HitInfo.ColumnIndex, HitInfo.RowIndex)
        End Select
    End Sub


#End Region

#Region "選択状態"

    ''' <summary>
    ''' True when any selected cell lies in column 10 or later. False when nothing is selected.
    ''' </summary>
    Public ReadOnly Property 判定_セル選択中_単複セル_10以上を含む As Boolean
        Get
            If Me.SelectedCells.Count = 0 Then
                Return False
            End If
            For 行 As Integer = 0 To Me.RowCount - 1
                For 列 As Integer = 0 To ColumnCount - 1
                    Dim _c As DataGridViewCell = Item(列, 行)
                    If _c.Selected Then
                        If 列 >= 10 Then
                            Return True
                        End If
                    End If
                Next
            Next
            Return False
        End Get
    End Property

    ''' <summary>
    ''' True only when no selected cell lies in columns 0 to 9. An empty selection gives False.
    ''' </summary>
    Public ReadOnly Property 判定_セル選択中_単複セル_全て10以上 As Boolean
        Get
            If Me.SelectedCells.Count = 0 Then
                Return False

            End If
            For 行 As Integer = 0 To Me.RowCount - 1
                For 列 As Integer = 0 To ColumnCount - 1
                    Dim _c As DataGridViewCell = Item(列, 行)
                    If _c.Selected Then
                        If 列 >= 10 Then
                        Else
                            Return False
                        End If
                    End If
                Next
            Next
            Return True
        End Get
    End Property

    Public ReadOnly Property 判定_セル選択中_単セル_10以上 As Boolean
        Get
            ' True only for exactly one selected cell, and that cell must be in column 10 or
            ' later.
            If Me.SelectedCells.Count = 1 Then
                For 行 As Integer = 0 To Me.RowCount - 1
                    For 列 As Integer = 0 To ColumnCount - 1
                        Dim _c As DataGridViewCell = Item(列, 行)
                        If _c.Selected Then
                            If 列 >= 10 Then
                                Return True
                            Else
                                Return False
                            End If
                        End If
                    Next
                Next
            Else
                Return False
            End If
        End Get
    End Property
#End Region



    Public Sub 表コマンド_挿入_直上セル()
        If 判定_セル選択中_単セル_10以上 = False Then
            MsgBox("直上のセルをコピーします" & vbCrLf & "単一のセルを選択して実行してください")
            Exit Sub
        End If

        Dim r行idx As Integer = CurrentCell.RowIndex
        Dim r列idx As Integer = CurrentCell.ColumnIndex
        Dim _c現セル As DataGridViewCell = Item(r列idx, r行idx)


        If _c現セル.ReadOnly Then Exit Sub

        ' Only blank, text, normal, parent and 代価 rows accept the copy. Every other attribute ends
        ' the command.
        Select Case 行属性_CurrentCell
            Case 宣言.行属性.B空白行, 宣言.行属性.D文字行, 宣言.行属性.E通常行, 宣言.行属性.G親行, 宣言.行属性.H代価行
            Case Else
                Exit Sub
        End Select

        If r行idx = 0 Then Exit Sub

        プラ手動で変更中 = True
        ' Walks upward and copies the nearest non-empty value in the same column. For example,
        ' from row 7, with rows 6 and 5 empty and row 4 holding a value, row 4's value is copied.
        ' If every cell above is empty, nothing changes.
        For n As Integer = r行idx - 1 To 0 Step -1
            If IsNothing(Item(r列idx, n).Value) Then
            Else
                If Item(r列idx, n).Value <> "" Then
                    _c現セル.Value = Item(r列idx, n).Value
                    CurrentCell = Item(r列idx, r行idx)
                    安藤ログ追加("直上セルコピー")
                    Exit Sub

                End If
            End If

        Next


    End Sub

End Class
