' Applies formatting, merge, clear and child-detail commands to a DataGridView whose rows map to
' row-element objects held by the current node (参現在ノード), and reacts to current-cell changes and
' double clicks. The font, text colour, shrink and background commands follow one path: whole-row
' selections become cell selections from column 10 on, columns 0 to 9 are deselected, and the
' selection is recorded. Each eligible cell then gets a format entry in its row's format list, and
' the table is redrawn, logged, flagged as edited on the parent and reselected from the record.
' Entries are matched by column kind plus format item, so repeating a command overwrites matching
' entries instead of adding new ones. The parent (参親父) supplies the quantity and unit column
' numbers that decide which cells a command skips or what value clearing writes.
Partial Public Class _表画面クラス
    Inherits System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Raised only from the CurrentCellChanged handler, with the new current cell's row and column
    ''' indexes.
    ''' </summary>
    Public Event イベント_カレントセル更新 As イベント_カレントセル更新EventHandler
    ''' <summary>
    ''' Parent object that supplies column numbers, the column-kind lookup, settings and the edited
    ''' flag used by every command here.
    ''' </summary>
    Private 参親父 As 親父クラス
    ''' <summary>
    ''' Owns the row-element list behind the grid; 指定行要素_行指定 returns Nothing while this is unset.
    ''' </summary>
    Public 参現在ノード As ノードクラス
    ''' <summary>
    ''' Gate for the CurrentCellChanged handler: while False the handler returns at once, and
    ''' 表コマンド_セルクリア sets it False.
    ''' </summary>
    Private プラ手動で変更中 As Boolean '2014/01/18

#Region "   [列の書式設定]　　　"
    ''' <summary>
    ''' Writes font number 引番号 into the format list of each selected cell in columns 10 to 22,
    ''' except the quantity and unit columns and columns 15, 16, 20 and 21.
    ''' </summary>
    Public Sub 編集処理コマンド_書式_文字フォント(ByVal 引番号 As 宣言.フォント定義番号)
        ' Row indexes are gathered before ClearSelection, since clearing would lose them; each row
        ' is then reselected as its cells from column 10 on, so the SelectedCells loop below
        ' covers the whole row.
        If 判定_行選択中です() = True Then
            Dim 行idxs As New System.Collections.Generic.List(Of Integer)
            For 行 As Integer = 0 To RowCount - 1
                If Rows(行).Selected = True Then
                    行idxs.Add(行)
                End If
            Next
            Me.ClearSelection()
            For Each 行idx As Integer In 行idxs
                For 調査列 As Integer = 10 To ColumnCount - 1
                    Dim cel As DataGridViewCell = Item(調査列, 行idx)
                    cel.Selected = True             'セル選択状態とする
                Next
            Next
        End If
        セル選択_0から9を選択解除する()
        ' If no cell at column 10 or beyond is still selected after columns 0 to 9 are dropped,
        ' the command changes nothing.
        If 判定_セル選択中_単複セル_10以上を含む = True Then
            Const MSG As String = "選択したセルの文字のフォントを変更する"
            Dim 記憶 As System.Collections.Generic.List(Of 宣言.セルの記憶)
            記憶 = リスト取得_選択セルリスト()
            Dim 単位列0 As Integer = 参親父._単位列0
            Dim 数量列0 As Integer = 参親父._数量列0
            Dim 単位列1 As Integer = 参親父._単位列1
            ' The unit columns are derived from the quantity columns. For example, 数量列0 = 13 gives
            ' 単位列2 = 19, and 数量列1 = 18 gives 単位列3 = 22.
            Dim 単位列2 As Integer = 数量列0 + 6
            Dim 数量列1 As Integer = 参親父._数量列1
            Dim 単位列3 As Integer = 数量列1 + 4

            For Each sc As DataGridViewCell In SelectedCells
                Dim 行idx As Integer = sc.RowIndex
                Dim 列idx As Integer = sc.ColumnIndex
                ' Columns 0 to 9 and 23 onward are never formatted; for example, a cell in column
                ' 5 or 23 is skipped.
                Select Case 列idx
                    Case 0 To 9
                        Continue For
                    Case Is >= 23
                        Continue For
                End Select

                Select Case 列idx
                    Case 数量列0, 15, 16, 数量列1, 20
                        Continue For
                End Select

                Select Case 列idx
                Case 単位列0, 単位列1, 単位列2, 単位列3, 21
                        Continue For
                End Select


                ' The format entry is keyed by column kind, not column index, so the parent's
                ' lookup turns the index into a kind first.
                Dim 列種 As 宣言.列種別 = 参親父.列番号_から_列種別取得(列idx)
                Dim 行くん As 行要素クラス = 指定行要素_行指定(行idx)
                ' A row's format list is created on first use; rows never formatted keep Nothing
                ' here.
                If IsNothing(行くん.セル書式リストくん) = True Then
                    行くん.セル書式リストくん = New セル書式リストクラス
                End If

                Dim 書式リストくん As セル書式リストクラス = 行くん.セル書式リストくん
                ' Every entry with this column kind and the font item is updated; a new entry is
                ' added only when none matched.
                Dim 既存= False
                For Each 書式くん As セル書式クラス In 書式リストくん.実体書式リスト
                    If 列種 = 書式くん.列種 Then
                        If 書式くん.項目 = 宣言.書式要素.フォント番号 Then
                            書式くん.フォント番号 = 引番号
                            既存 = True
                        End If
                    End If
                Next

                If 既存 = False Then
                    Dim プラス As New セル書式クラス(列種, 宣言.書式要素.フォント番号)
                    プラス.フォント番号 = 引番号
                    書式リストくん.実体書式リスト.Add(プラス)
                End If
            Next

            画面更新_表テキスト(False)
            安藤ログ追加(MSG)
            参親父.編集されました = True
            セル選択_選択セルリスト再選択(記憶)
        End If
    End Sub
    ''' <summary>
    ''' Sets a chosen text colour on selected cells in columns 10 to 22, skipping only the unit
    ''' columns and column 21.
    ''' </summary>
    Public Sub 編集処理コマンド_書式_文字色()         '2015/05/03　すべてのセルでここで
        If 判定_行選択中です() = True Then
            Dim 行idxs As New System.Collections.Generic.List(Of Integer)
            For 行 As Integer = 0 To RowCount - 1
                If Rows(行).Selected = True Then
                    行idxs.Add(行)
                End If
            Next
            Me.ClearSelection()
            For Each 行idx As Integer In 行idxs
                For 調査列 As Integer = 10 To ColumnCount - 1
                    Dim cel As DataGridViewCell = Item(調査列, 行idx)
                    cel.Selected = True             'セル選択状態とする
                Next
            Next
        End If
        セル選択_0から9を選択解除する()
        ' Same selection handling as the font command: rows become cells from column 10, columns 0
        ' to 9 are dropped, and nothing happens unless a cell at column 10 or beyond remains.
        If 判定_セル選択中_単複セル_10以上を含む = True Then
            Const MSG As String = "選択したセルの文字の色を変更する"

            Dim 記憶 As System.Collections.Generic.List(Of 宣言.セルの記憶)            '2015/01/13
            記憶 = リスト取得_選択セルリスト()

            ' The dialog opens on black; on cancel the result is an empty Color, so no entries are
            ' written, but the recorded selection is still restored below.
            Dim 文字色 As Color = 色選択ダイアログから取得_ヌルが戻る(Color.Black)
            Dim 単位列0 As Integer = 参親父._単位列0
            Dim 数量列0 As Integer = 参親父._数量列0
            Dim 単位列1 As Integer = 参親父._単位列1
            Dim 単位列2 As Integer = 数量列0 + 6        '２項目あるので　+6
            Dim 数量列1 As Integer = 参親父._数量列1
            Dim 単位列3 As Integer = 数量列1 + 4        '２項目あるので　+4

            If 文字色.IsEmpty = False Then
                For Each sc As DataGridViewCell In SelectedCells
                    Dim 行idx As Integer = sc.RowIndex
                    Dim 列idx As Integer = sc.ColumnIndex
                    Select Case 列idx
                        Case 0 To 9
                            Continue For
                        Case Is >= 23
                            Continue For
                    End Select

                    Select Case 列idx
                        ' Unlike the font command, quantity columns and columns 15, 16 and 20 stay
                        ' eligible for text colour.
                        Case 単位列0, 単位列1, 単位列2, 単位列3, 21
                            Continue For
                    End Select


                    Dim 列種 As 宣言.列種別 = 参親父.列番号_から_列種別取得(列idx)
                    Dim 行くん As 行要素クラス = 指定行要素_行指定(行idx)
                    If IsNothing(行くん.セル書式リストくん) = True Then
                        行くん.セル書式リストくん = New セル書式リストクラス
                    End If

                    Dim 書式リストくん As セル書式リストクラス = 行くん.セル書式リストくん
                    ' An existing entry for this column kind and the text-colour item is
                    ' overwritten; otherwise a new entry is added.
                    Dim 既存 = False
                    For Each 書式くん As セル書式クラス In 書式リストくん.実体書式リスト
                        If 列種 = 書式くん.列種 Then
                            If 書式くん.項目 = 宣言.書式要素.文字色 Then
                                書式くん.文字色 = 文字色
                                既存 = True
                            End If
                        End If
                    Next

                    If 既存 = False Then
                        Dim プラス As New セル書式クラス(列種, 宣言.書式要素.文字色)
                        プラス.文字色 = 文字色
                        書式リストくん.実体書式リスト.Add(プラス)
                    End If
                Next

                画面更新_表テキスト(False)
                安藤ログ追加(MSG)
                参親父.編集されました = True

            End If

            セル選択_選択セルリスト再選択(記憶)            '2015/01/13
        End If
    End Sub
#End Region

#Region "名称列と仕様列をくっつける"
    ''' <summary>
    ''' Sets the name-and-spec concatenation flag on every row touched by the selection, then leaves
    ''' columns 11 and 12 of those rows selected.
    ''' </summary>
    Public Sub 編集処理コマンド_書式_セルを結合する()
        セル選択_選択セルを全部行選択する()
        ' Indexes are taken after selected cells have been widened to whole rows, so every row
        ' with a selected cell is included.
        Dim 行idxs As New System.Collections.Generic.List(Of Integer)
        For 行 As Integer = 0 To RowCount - 1
            If Rows(行).Selected = True Then
                行idxs.Add(行)
            End If
        Next
        If SelectedRows.Count = 0 Then
            Exit Sub
        End If
        ' The first selected row in grid order becomes the current cell's row after the redraw.
        Dim 先頭行idx As Integer = 行idxs(0)

        Dim 対象行 As System.Windows.Forms.DataGridViewRow
        For Each 対象行 In SelectedRows
            Dim 行くん As 行要素クラス = 指定行要素_行指定(対象行.Index)
            行くん.名称と仕様を連結する = True
        Next
        画面更新_表テキスト(False)
        安藤ログ追加("名称列と仕様列を結合")
        参親父.編集されました = True

        ' The current cell is set before columns 11 and 12 are reselected row by row, so the
        ' merged columns end up highlighted.
        Me.ClearSelection()
        Me.CurrentCell = Item(11, 先頭行idx)
        For Each 行idx As Integer In 行idxs
            Item(11, 行idx).Selected = True
            Item(12, 行idx).Selected = True
        Next
    End Sub
#End Region

#Region "文字を縮小する設定"
    ''' <summary>
    ''' Marks selected cells so their text is shrunk to fit the cell, using the same kind-plus-item
    ''' entry update as the other format commands.
    ''' </summary>
    Public Sub 編集処理コマンド_書式_文字を縮小する()
        If 判定_行選択中です() = True Then
            Dim 行idxs As New System.Collections.Generic.List(Of Integer)
            For 行 As Integer = 0 To RowCount - 1
                If Rows(行).Selected = True Then
                    行idxs.Add(行)
                End If
            Next
            Me.ClearSelection()
            For Each 行idx As Integer In 行idxs
                For 調査列 As Integer = 10 To ColumnCount - 1
                    Dim cel As DataGridViewCell = Item(調査列, 行idx)
                    cel.Selected = True             'セル選択状態とする
                Next
            Next
        End If
        セル選択_0から9を選択解除する()
        If 判定_セル選択中_単複セル_10以上を含む = True Then
            Const MSG As String = "選択したセルの文字をセルの枠内に収まるように縮小して表示します"

            Dim 記憶 As System.Collections.Generic.List(Of 宣言.セルの記憶)            '2015/01/13
            記憶 = リスト取得_選択セルリスト()

            Dim 選択セルの数 As Integer = SelectedCells.Count
            If 選択セルの数 > 0 Then
                For Each sc As DataGridViewCell In SelectedCells
                    Dim 行idx As Integer = sc.RowIndex
                    Dim 列idx As Integer = sc.ColumnIndex
                    Select Case 列idx
                        Case 0 To 9
                            Exit Sub
                        Case Is >= 23
                            Exit Sub
                    End Select
                    ' No unit or quantity columns are excluded here; every selected cell from
                    ' column 10 to 22 gets a shrink entry.
                    Dim 列種 As 宣言.列種別 = 参親父.列番号_から_列種別取得(列idx)

                    Dim 行くん As 行要素クラス = 指定行要素_行指定(行idx)
                    If IsNothing(行くん.セル書式リストくん) = True Then
                        行くん.セル書式リストくん = New セル書式リストクラス
                    End If

                    Dim 書式リストくん As セル書式リストクラス = 行くん.セル書式リストくん
                    ' A matching shrink entry is set True again; otherwise a new entry with the
                    ' flag True is added.
                    Dim 既存 = False
                    For Each 書式くん As セル書式クラス In 書式リストくん.実体書式リスト
                        If 列種 = 書式くん.列種 Then
                            If 書式くん.項目 = 宣言.書式要素.文字縮小 Then
                                書式くん.文字縮小する = True
                                既存 = True
                            End If
                        End If
                    Next

                    If 既存 = False Then
                        Dim プラス As New セル書式クラス(列種, 宣言.書式要素.文字縮小)
                        プラス.文字縮小する = True
                        書式リストくん.実体書式リスト.Add(プラス)
                    End If
                Next

            Else
                MsgBox("選択したセルの文字をセルの枠内に収まるように縮小して表示します" + vbCrLf + _
                       "セルを選択して実行してください")
                Exit Sub
            End If

            画面更新_表テキスト(False)
            安藤ログ追加(MSG)
            参親父.編集されました = True

            セル選択_選択セルリスト再選択(記憶)            '2015/01/13
        End If
    End Sub
#End Region

#Region "セル背景色"
    ''' <summary>
    ''' Asks for a background colour first, so a cancelled dialog leaves the selection untouched and
    ''' returns at once.
    ''' </summary>
    Public Sub 編集処理コマンド_書式_背景色()
        Dim 背景色 As Color = 色選択ダイアログから取得_ヌルが戻る(Color.White)
        ' On cancel the dialog function's Nothing arrives here as an empty Color.
        If 背景色.IsEmpty = True Then
            Exit Sub
        End If
        If 判定_行選択中です() = True Then
            Dim 行idxs As New System.Collections.Generic.List(Of Integer)
            For 行 As Integer = 0 To RowCount - 1
                If Rows(行).Selected = True Then
                    行idxs.Add(行)
                End If
            Next
            Me.ClearSelection()
            For Each 行idx As Integer In 行idxs
                For 調査列 As Integer = 10 To ColumnCount - 1
                    Dim cel As DataGridViewCell = Item(調査列, 行idx)
                    cel.Selected = True             'セル選択状態とする
                Next
            Next
        End If
        セル選択_0から9を選択解除する()
        If 判定_セル選択中_単複セル_10以上を含む = True Then
            Const MSG As String = "選択したセルの背景色を変更する"

            Dim 記憶 As System.Collections.Generic.List(Of 宣言.セルの記憶)
            記憶 = リスト取得_選択セルリスト()

            ' Unlike the other colour and font commands, this loop has no column filter: every
            ' selected cell still left from column 10 on, including quantity and unit columns,
            ' gets a background entry.
            For Each sc As DataGridViewCell In SelectedCells
                Dim 行idx As Integer = sc.RowIndex
                Dim 列idx As Integer = sc.ColumnIndex

                Dim 列種 As 宣言.列種別 = 参親父.列番号_から_列種別取得(列idx)
                Dim 行くん As 行要素クラス = 指定行要素_行指定(行idx)
                If IsNothing(行くん.セル書式リストくん) = True Then
                    行くん.セル書式リストくん = New セル書式リストクラス
                End If

                Dim 書式リストくん As セル書式リストクラス = 行くん.セル書式リストくん
                Dim 既存 = False
                For Each 書式くん As セル書式クラス In 書式リストくん.実体書式リスト
                    If 列種 = 書式くん.列種 Then
                        If 書式くん.項目 = 宣言.書式要素.背景色 Then
                            書式くん.背景色 = 背景色
                            既存 = True
                        End If
                    End If
                Next

                If 既存 = False Then
                    Dim プラス As New セル書式クラス(列種, 宣言.書式要素.背景色)
                    プラス.背景色 = 背景色
                    書式リストくん.実体書式リスト.Add(プラス)
                End If
            Next

            画面更新_表テキスト(False)
            安藤ログ追加(MSG)
            参親父.編集されました = True

            セル選択_選択セルリスト再選択(記憶)            '2015/01/13
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Removes all formatting from the selected rows: clears the concatenation flag and drops the
    ''' whole format list, then reselects the same rows.
    ''' </summary>
    Public Sub 編集処理コマンド_書式取消_行()
        セル選択_0から9を選択解除する()
        セル選択_選択セルを全部行選択する()
        ' Beeps only when there is neither a selected row nor a selected cell.
        If SelectedRows.Count = 0 Then
            If SelectedCells.Count = 0 Then
                Beep()
                Exit Sub
            End If
        End If

        Dim 行idxs As New System.Collections.Generic.List(Of Integer)
        For 行 As Integer = 0 To RowCount - 1
            If Rows(行).Selected = True Then
                行idxs.Add(行)
            End If
        Next
        ' A remaining case with cells but no whole rows selected ends here silently.
        If SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim 先頭行idx As Integer = 行idxs(0)

        For 対象行idx As Integer = 0 To RowCount - 1
            If Rows(対象行idx).Selected = True Then
                Dim 行くん As 行要素クラス = 指定行要素_行指定(対象行idx)
                行くん.名称と仕様を連結する = False
                ' Setting the list to Nothing drops every entry at once; such a row behaves like a
                ' row never formatted.
                If IsNothing(行くん.セル書式リストくん) = True Then
                Else
                    行くん.セル書式リストくん = Nothing
                End If
            End If
        Next
        画面更新_表テキスト(False)
        安藤ログ追加("行の書式取り消し")

        Me.ClearSelection()
        ' The current cell moves to column 10 of the first affected row before the row list is
        ' reselected.
        Me.CurrentCell = Item(10, 先頭行idx)
        セル選択_選択行リスト再選択(行idxs)''2015/01/17
        参親父.編集されました = True
    End Sub

    ''' <summary>
    ''' The function has no declared return type, so it returns Object; callers assigning the result
    ''' to a Color turn Nothing into the default Color, whose IsEmpty is True, and use that to
    ''' detect cancel.
    ''' </summary>
    Public Function 色選択ダイアログから取得_ヌルが戻る(ByVal 元の色 As Color)
        ' The dialog opens on 元の色, and AllowFullOpen lets custom colours be chosen.
        Dim clg As New ColorDialog()
        clg.Color = 元の色
        clg.AllowFullOpen = True
        clg.SolidColorOnly = False

        If clg.ShowDialog() = DialogResult.OK Then
            Return clg.Color
        Else
            Return Nothing
        End If
    End Function

#Region "子明細選択"
    ''' <summary>
    ''' Returns the child-detail ID of the single selected parent or price row, or -2 when the
    ''' selection is not one such row or its ID is 0 or less.
    ''' </summary>
    Public Function 選択中の子明細ID() As Integer
        セル選択_0から9を選択解除する()
        セル選択_選択セルを全部行選択する()
        ' Cells are widened to whole rows first, so a single selected cell counts as its row being
        ' selected.
        If 判定_行選択状態_単行選択() = True Then
            If 判定_行選択状態_単行選択_親代価選択子明細有のみ() = True Then
                For 行 As Integer = 0 To RowCount - 1
                    If Rows(行).Selected = True Then
                        Dim 行くん As 行要素クラス = 指定行要素_行指定(行)
                        ' Only parent and price rows carry a usable child ID; any other row kind
                        ' falls through to the -2 result.
                        Select Case 行くん.パブ行属性
                            Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                                If 行くん.子明細ID > 0 Then
                                    Return 行くん.子明細ID
                                End If
                            Case Else
                        End Select
                    End If
                Next
            End If
        End If
        Return -2
    End Function
#End Region

    ''' <summary>
    ''' Runs only while the manual-change flag is True and a current cell exists; it may switch the
    ''' IME and then raises the current-cell event.
    ''' </summary>
    Private Sub _表画面クラス_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.CurrentCellChanged
        If プラ手動で変更中 = True Then
        Else
            Exit Sub
        End If
        If IsNothing(Me.CurrentCell) = True Then
            Exit Sub
        End If
        Debug.Print("CurrentCellChanged●" & CurrentCell.RowIndex & ":" & CurrentCell.ColumnIndex)
        Dim 単位列0 As Integer = 参親父._単位列0
        Dim 数量列0 As Integer = 参親父._数量列0
        Dim 単位列1 As Integer = 参親父._単位列1
        Dim 数量列1 As Integer = 参親父._数量列1
        ' With auto IME switching on, numeric-style columns (10, both quantity columns, 15, 16,
        ' 20, 21) turn the IME off and every other column turns it on.
        If 参親父.ポプリ設定.動作設定_IME自動切替します = True Then      '2015/01/20
            Dim 列 As Integer = Me.CurrentCell.ColumnIndex
            Select Case 列
                Case 10, 数量列0, 15, 16, 数量列1, 20
                    Me.ImeMode = ImeMode.Off
                Case 21
                    Me.ImeMode = ImeMode.Off
                Case Else
                    Me.ImeMode = ImeMode.[On]
            End Select
        End If

        RaiseEvent イベント_カレントセル更新(Me, Me.CurrentCell.RowIndex, Me.CurrentCell.ColumnIndex)

    End Sub

    ''' <summary>
    ''' Opens the child details of the current parent or price row, and does nothing when there is
    ''' no current cell or カレント編集中です is True.
    ''' </summary>
    Public Sub 表コマンド_下位明細に移動()
        If Me.CurrentCell Is Nothing Then
            Exit Sub
        End If
        If カレント編集中です = False Then
            Exit Sub
        End If
        Dim 行くん As 行要素クラス = 行要素_CurrentCell()
        Dim attr As 宣言.行属性 = 行属性_CurrentCell
        Select Case attr
            ' On the first opening of a row with no child details, the current node adds the child
            ' node before the open/close switch is called with the row's child ID.
            Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                If 行くん.子明細あります = False Then
                    参現在ノード.はじめて親行を開くときノード追加(行くん, 参親父)
                End If
                ノード開閉_ノード切替スイッチ_ID指定(行くん.子明細ID, False)
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Double clicks on header cells carry a -1 index and are ignored, so only data cells open
    ''' child details.
    ''' </summary>
    Private Sub _表画面クラス_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellDoubleClick
        If e.ColumnIndex < 0 Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        表コマンド_下位明細に移動()
    End Sub

    ''' <summary>
    ''' Returns the row element at a 0-based index, or Nothing when no node is set or the index
    ''' exceeds 最大行idx; for example, with 最大行idx = 4, index 5 gives Nothing.
    ''' </summary>
    Public Function 指定行要素_行指定(ByVal 引行 As Integer) As 行要素クラス
        '-----------------------------------------
        '引行は０オリジン
        '-----------------------------------------
        If IsNothing(参現在ノード) = True Then
            Return Nothing
        End If
        If 引行 > 参現在ノード.最大行idx Then
            Return Nothing
        End If
        Return 参現在ノード.行要素リスト(引行)
    End Function

    Public Sub セル選択_0から9を選択解除する()
        '2014/11/27
        For row = 0 To Me.Rows.Count - 1
            ' .NET keeps a selected row's other cells selected when one of its cells is deselected;
            ' Mono drops them all, so the row is turned into its cells from column 10 first.
            If Me.Rows(row).Selected Then
                ' For example, a fully selected row 3 becomes selected cells in columns 10 to the
                ' last column of row 3, and the loop below then leaves columns 0 to 9 unselected.
                Me.Rows(row).Selected = False
                For col = 10 To Me.ColumnCount - 1
                    Me.Item(col, row).Selected = True
                Next col
            End If
            For col = 0 To 9
                If Me.Item(col, row).Selected Then
                    Me.Item(col, row).Selected = False
                End If
            Next col
        Next row
    End Sub

    ''' <summary>
    ''' Clears the text of the selected cells or rows while keeping their formatting, then redraws
    ''' and restores the selection.
    ''' </summary>
    Public Sub 表コマンド_セルクリア()
        Debug.Print("表コマンド_セル削除")
        プラ手動で変更中 = False   '2014/01/18
        セル選択_0から9を選択解除する()
        ' Nothing is cleared unless a cell at column 10 or beyond stays selected after columns 0
        ' to 9 are dropped.
        If 判定_セル選択中_単複セル_10以上を含む = False Then
            Exit Sub
        End If
        Dim 記憶 As System.Collections.Generic.List(Of 宣言.セルの記憶)            '2015/01/13
        記憶 = リスト取得_選択セルリスト()

        ' With whole rows selected, each row's text is cleared by the row element itself and its
        ' format attributes are kept.
        If 判定_行選択中です() = True Then
            For 当該行 As Integer = 0 To RowCount - 1
                If Rows(当該行).Selected = True Then
                    指定行要素_行指定(当該行).初期化_文字削除のみ_書式属性そのまま()
                End If
            Next
        Else
            Dim 単位列0 As Integer = 参親父._単位列0
            Dim 数量列0 As Integer = 参親父._数量列0
            Dim 単位列1 As Integer = 参親父._単位列1
            Dim 数量列1 As Integer = 参親父._数量列1

            For Each sc As DataGridViewCell In SelectedCells
                Dim 行idx As Integer = sc.RowIndex
                Dim 列idx As Integer = sc.ColumnIndex
                Select Case 列idx
                    ' Text-style columns get an empty string; for example, a selected cell in
                    ' column 22 becomes "".
                    Case 10, 11, 12, 単位列0, 17, 単位列1, 22
                        '単位列は置き換えしない
                        参現在ノード.指定行要素_行指定(行idx).外部からの文字列セット("", 列idx, 参親父)
                        Continue For
                    ' Numeric columns get 0 instead of empty; for example, a cell in column 21 or
                    ' either quantity column becomes 0.
                    Case 数量列0, 15, 16, 数量列1, 20, 21
                        '数量列の時は　"0"　をセット
                        参現在ノード.指定行要素_行指定(行idx).外部からの文字列セット(0, 列idx, 参親父)
                        Continue For
                End Select
                '計算欄のみ　空にセット
                参現在ノード.指定行要素_行指定(行idx).外部からの文字列セット(Nothing, 列idx, 参親父)
            Next
        End If
        画面更新_表テキスト(True)       '2014/04/03　クリア処理のあと表示更新（必要！）
        安藤ログ追加("セルクリア")
        セル選択_選択セルリスト再選択(記憶)            '2015/01/13
    End Sub

End Class
