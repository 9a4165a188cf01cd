' Partial part of the DataGridView-derived table screen: it tests row selections for command
' availability, switches and redraws the current node, and paints the grid. A refresh comes from a
' node switch or a page addition and runs through 画面更新_表テキスト. That method binds the current node's
' string table, reapplies the fixed layout through 画面更新_表初期レイアウト, then colors, aligns and formats
' each row through 書式からセット. 参現在ノード and 参親父 are used throughout and must be set before any refresh.
' The fonts set by セットフォント feed 書式からセット. Node switches and page additions end with 安藤ログ追加, which
' records the change, marks the parent edited and raises イベント_安藤更新.
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Partial Public Class _表画面クラス
    Inherits DataGridView


#Region "行選択状態"

#Region "行選択状態_イベントから"

    ''' <summary>
    ''' Scans rows top to bottom and returns the 子明細出力設定 read from the first selected row only,
    ''' through 指定行要素_行指定 with 参親父; later selected rows are ignored. With no selected row, or no
    ''' rows at all, the loop never assigns and the variable's default value is returned.
    ''' </summary>
    Public ReadOnly Property 判定_行選択状態_選択行の子明細出力設定_最初の選択行の値() As 宣言.子明細出力設定
        Get
            Dim r子明細_取得 As 宣言.子明細出力設定
            Dim last行index As Integer = Me.RowCount - 1

            For i行 As Integer = 0 To last行index
                With Me.Rows(i行)
                    If .Selected Then
                        r子明細_取得 = Me.指定行要素_行指定(i行)(Me.参親父)
                        Exit For
                    End If
                End With
            Next
            Return r子明細_取得
        End Get
    End Property

#End Region

#Region "行選択状態_コマンドイベント処理から(コマンドボタンEnableフラグ・処理前提)"

    ''' <summary>
    ''' True only when exactly one row is selected. The scan returns False as soon as a second
    ''' selected row is met, so with rows 2 and 5 selected it stops at row 5. r選択なし becomes True on
    ''' the first selected row, so an empty selection or an empty grid falls through to False.
    ''' </summary>
    Public Function 判定_行選択状態_単行選択() As Boolean
        Dim r選択なし As Boolean = False
        Dim r最初の選択行は見つけました As Boolean = False

        Dim last行index As Integer = Me.RowCount - 1
        For i行 As Integer = 0 To last行index
            With Me.Rows(i行)
                If .Selected Then
                    If r最初の選択行は見つけました = False Then
                        r最初の選択行は見つけました = True
                    Else
                        Return False
                    End If
                    r選択なし = True
                End If
            End With
        Next

        If r選択なし = False Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Needs exactly one selected row whose line element exists, is a G親行 or H代価行, and has a 子明細ID
    ''' above zero. A 子明細ID of zero or less gives False.
    ''' </summary>
    Public Function 判定_行選択状態_単行選択_親代価選択子明細有のみ() As Boolean
        Dim r選択なし As Boolean = False

        Dim r最初の選択行は見つけました As Boolean = False
        ' Holds the index of the single selected row. The value -1 remains only when nothing is
        ' selected, and that case returns False before the index is used.
        Dim r親代価選択子明細ありの行 As Integer = -1

        Dim last行index As Integer = Me.RowCount - 1
        For i行 As Integer = 0 To last行index
            With Me.Rows(i行)
                If .Selected Then
                    If r最初の選択行は見つけました = False Then
                        r親代価選択子明細ありの行 = i行
                        r最初の選択行は見つけました = True
                    Else
                        Return False
                    End If
                    r選択なし = True
                End If
            End With
        Next

        If r選択なし = False Then
            Return False
        Else
            ' A selected row with no line element behind it is rejected before its attribute is
            ' read.
            If IsNothing(指定行要素_行指定(r親代価選択子明細ありの行)) Then
                Return False
            Else
                Select Case 指定行要素_行指定(r親代価選択子明細ありの行).パブ行属性
                    Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                        If 指定行要素_行指定(r親代価選択子明細ありの行).子明細ID > 0 Then
                            Return True
                        Else
                            Return False
                        End If
                    ' Any other attribute, for example a blank or total row, gives False.
                    Case Else
                        '今のとこ考えてない
                        Return False
                End Select
            End If
        End If
    End Function

    ''' <summary>
    ''' Same single-row test as above but without the 子明細ID check, so G親行 and H代価行 rows pass with
    ''' or without child details.
    ''' </summary>
    Public Function 判定_行選択状態_単行選択_親代価選択子明細無含む() As Boolean
        Dim r選択なし As Boolean = False

        Dim r最初の選択行は見つけました As Boolean = False
        Dim r親代価選択子明細ありの行 As Integer = -1

        Dim last行index As Integer = Me.RowCount - 1
        For i行 As Integer = 0 To last行index
            With Me.Rows(i行)
                If .Selected Then
                    If r最初の選択行は見つけました = False Then
                        r親代価選択子明細ありの行 = i行
                        r最初の選択行は見つけました = True
                    Else
                        Return False
                    End If
                    r選択なし = True
                End If
            End With
        Next

        If r選択なし = False Then
            Return False
        Else
            If IsNothing(指定行要素_行指定(r親代価選択子明細ありの行)) Then
                Return False
            Else
                Select Case 指定行要素_行指定(r親代価選択子明細ありの行).パブ行属性
                    Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                        Return True
                    Case Else
                        '今のとこ考えてない
                        Return False
                End Select
            End If
        End If
    End Function

    ''' <summary>
    ''' Passes only when exactly one row is selected and its line element exists with attribute
    ''' B空白行. The scan matches the functions above, so two selected blank rows give False.
    ''' </summary>
    Public Function 判定_行選択状態_単行選択_空行選択() As Boolean
        Dim r選択なし As Boolean = False

        Dim r最初の選択行は見つけました As Boolean = False
        Dim r親代価選択子明細ありの行 As Integer = -1

        Dim last行index As Integer = Me.RowCount - 1
        For i行 As Integer = 0 To last行index
            With Me.Rows(i行)
                If .Selected Then
                    If r最初の選択行は見つけました = False Then
                        r親代価選択子明細ありの行 = i行
                        r最初の選択行は見つけました = True
                    Else
                        Return False
                    End If
                    r選択なし = True
                End If
            End With
        Next

        If r選択なし = False Then
            Return False
        Else
            If IsNothing(指定行要素_行指定(r親代価選択子明細ありの行)) Then
                Return False
            Else
                Select Case 指定行要素_行指定(r親代価選択子明細ありの行).パブ行属性
                    Case 宣言.行属性.B空白行
                        Return True
                    Case Else
                        '今のとこ考えてない
                        Return False
                End Select
            End If
        End If
    End Function

    ''' <summary>
    ''' True when two or more selected rows form one unbroken run. The single-row case is excluded
    ''' first, so one selected row gives False here.
    ''' </summary>
    Public Function 判定_行選択状態_連続複数行() As Boolean
        If 判定_行選択状態_単行選択() = True Then
            Return False
        Else
            Dim r初行がある_二回目 As Boolean = False
            Dim r初行がある_一回目 As Boolean = False
            Dim last行index As Integer = Me.RowCount - 1
            For i行 As Integer = 0 To last行index
                ' Once a selected row has been seen, the first unselected row after it sets the
                ' gap flag. This check runs before the current row's own test, so the row that
                ' starts the run does not trip it.
                If r初行がある_一回目 Then
                    If Me.Rows(i行).Selected = False Then r初行がある_二回目 = True
                End If
                With Me.Rows(i行)
                    If .Selected Then
                        ' A selected row after a gap means the selection is split. Example: rows
                        ' 3, 4 and 5 selected gives True; rows 3 and 5 selected sets the flag at
                        ' row 4 and returns False at row 5.
                        If r初行がある_二回目 Then Return False
                        r初行がある_一回目 = True

                    End If
                End With

            Next
            ' No selected row at all gives False.
            If r初行がある_一回目 = False Then
                Return False
            Else
                Return True
            End If
        End If
    End Function
#End Region

#End Region

    ''' <summary>
    ''' 外から呼ぶ安藤里道実行
    ''' </summary>
    Public Sub 安藤里道実行_表処理(ByVal 引ノードID As Integer)
        ' Points the table at the node with the given ID from 参親父 and redraws it. Unlike
        ' ノード開閉_ノード切替スイッチ_ID指定, no closing step or log entry is made.
        Me.参現在ノード = Me.参親父.指定ノード(引ノードID)
        Me.画面更新_表テキスト()
    End Sub

    ''' <summary>
    ''' Records 文字列 against the current node with the node's title in brackets, so 頁の追加 on a node
    ''' titled A is stored as 頁の追加[A]. It then flags the document as edited and raises イベント_安藤更新
    ''' with the log holder. 参現在ノード must be set, since its title is read.
    ''' </summary>
    Public Sub 安藤ログ追加(ByVal 文字列 As String)
        Debug.Print("安藤ログ追加　前")
        Me.参安藤さん.ログ追加(Me.参現在ノード, 文字列 & "[" & Me.参現在ノード._タイトル名称 & "]")
        Me.参親父.編集されました = True
        RaiseEvent イベント_安藤更新(Me, Me.参安藤さん)

        Debug.Print("安藤ログ追加　後")
    End Sub
#Region "FileNewOpen部分"
    ''' <summary>
    ''' Runs on the node being left. When a current node exists, it gets its closing update with
    ''' 参親父. The log on 参親父 is reset in every case, even with no current node.
    ''' </summary>
    Public Sub ノード開閉_閉じる前処理()
        If Not IsNothing(Me.参現在ノード) Then Me.参現在ノード.ノード開閉_閉じる前処理_上下ノード合計更新や文字複写(Me.参親父)
        Me.参親父.安藤初期化()
    End Sub

    ''' <summary>
    ''' Switches the table to the node with the given ID. The checks run first, so a refused or
    ''' missing ID leaves the current node and its log untouched. Only after they pass is the old
    ''' node closed, the new one loaded and shown, and a first log entry written.
    ''' </summary>
    Public Sub ノード開閉_ノード切替スイッチ_ID指定(ByRef 引ノードID As Integer, Optional ByVal ファイル開いた直後です As Boolean = False)
        '****************    子明細編集なら最上位は選択できない
        If 共有メモリ.子明細起動です Then
            ' In child-detail mode, ID 0 is refused with a message before any lookup.
            If 引ノードID = 0 Then
                MsgBox("子明細モードでは最上位明細を編集できません。")
                Exit Sub
            End If
        End If


        '****************    前処理
        Dim n As ノードクラス = Me.参親父.指定ノード(引ノードID)
        ' An unknown ID only beeps; nothing is closed or changed.
        If IsNothing(n) Then
            Beep()
            Exit Sub
        ElseIf ファイル開いた直後です = False Then
            Me.ノード開閉_閉じる前処理()
        End If

        '***********    開く前処理かファイルを開いた直後か
        Me.ノード開閉_次のノードセット_ヌル追加から表更新からメイン更新(n)
        ' The reset comes after loading and before the 開いたときの状態 entry, so the entry added next is
        ' not cleared by it.
        Me.参親父.安藤初期化()
        '********************************************************
        '****************    後処理
        Me.安藤ログ追加("開いたときの状態")
        Debug.Print("6-" & 1)
    End Sub
#End Region
#Region "システム部分"
    ''' <summary>
    ''' Copies the four table fonts from the application settings. 書式からセット reads these fields, so
    ''' they keep the older fonts until this is called again.
    ''' </summary>
    Public Sub セットフォント()
        Me.フォント_表ゴシック = Me.参親父.アプリ設定.フォント_画面ゴシック
        Me.フォント_表明朝 = Me.参親父.アプリ設定.フォント_画面明朝
        Me.フォント_表数字 = Me.参親父.アプリ設定.フォント_画面数字
        Me.フォント_表太ゴシック = Me.参親父.アプリ設定.フォント_画面太ゴシック
    End Sub
#End Region

    ''' <summary>
    ''' Recolors a text cell only when its value is present and not empty and colorful mode is on.
    ''' The color comes from the current node according to the row's attribute; otherwise the fore
    ''' color is left as the style has it.
    ''' </summary>
    Public Sub 画面更新_文字セル着色(ByVal 引列 As Integer, ByVal 引行 As Integer)
        If Not IsNothing(Me.Item(引列, 引行).Value) Then
            If Me.Item(引列, 引行).Value <> "" Then
                If Me.参親父.ポプリ設定.画面表示_カラフルモードにする Then
                    Me.Item(引列, 引行).Style.ForeColor = Me.参現在ノード.色_行属性別(引行, Me.参親父)
                End If
            End If
        End If
    End Sub

    Public Sub 画面更新_数字セル着色(ByVal 引列 As Integer, ByVal 引行 As Integer)
        If Not IsNothing(Me.Item(引列, 引行).Value) Then
            If Me.Item(引列, 引行).Value <> "" Then
                ' Negative values are red whatever the colorful setting; zero and positive values
                ' get the per-attribute color only in colorful mode. The value must convert to
                ' Long.
                If CType(Me.Item(引列, 引行).Value, Long) < 0 Then
                    Me.Item(引列, 引行).Style.ForeColor = Color.Red
                Else
                    If Me.参親父.ポプリ設定.画面表示_カラフルモードにする Then
                        Me.Item(引列, 引行).Style.ForeColor = Me.参現在ノード.色_行属性別(引行, Me.参親父)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from the current node. 行変更なしです=False unbinds the data source first;
    ''' True keeps the rows and only strips each cell's style and Tag, dropping colors left by the
    ''' last pass. Either way the node's string table is bound again, the layout is reapplied and
    ''' each row is colored and formatted. Then scroll, the manual-change flag and the selection are
    ''' restored or cleared before イベント_表で画面更新が起きた is raised.
    ''' </summary>
    Public Sub 画面更新_表テキスト(Optional ByVal 行変更なしです As Boolean = False)
        ' The scroll position is captured before the data source changes, since rebinding can move
        ' it.
        Dim r初期スクロール行index As Integer = Me.FirstDisplayedScrollingRowIndex
        Dim r初期スクロール列index As Integer = Me.FirstDisplayedScrollingColumnIndex

        Dim r行index As Integer

        ' The flag is saved and held False for the rebuild, then restored at the end;
        ' 画面更新_表初期レイアウト also sets it False.
        Dim r手動で変更中 As Boolean = Me.プラ手動で変更中
        Me.プラ手動で変更中 = False
        '***************        一旦消し
        If 行変更なしです = False Then
            Me.DataSource = Nothing
        Else
            Dim lasty行目 As Integer = Me.Rows.Count - 1
            For y行目 As Integer = 0 To lasty行目

                Dim lastx列目 As Integer = Me.Columns.Count - 1
                For x列目 As Integer = 0 To lastx列目
                    If IsNothing(Me.Item(x列目, y行目).Style) = False Then
                        Me.Item(x列目, y行目).Style = Nothing
                        ' Tag is cleared along with the style because 書式からセット keeps the quantity
                        ' columns' text color there.
                        Me.Item(x列目, y行目).Tag = Nothing
                    End If
                Next

            Next
        End If
        ' The node's string table supplies the columns. The layout step that follows addresses
        ' them by index up to 22, so the table must have at least 23 columns.
        Me.DataSource = Me.参現在ノード.文字列データテーブル(Me.参親父)

        '*****************    個別フォーマット(黒背景対策)
        Me.画面更新_表初期レイアウト()

        ' Rows are walked up to the node's 最大行idx, so the bound table needs at least that many
        ' rows plus one.
        Dim lastr行idx As Integer = Me.参現在ノード.最大行idx
        For r行index = 0 To lastr行idx
            Dim r文字縮小 As New List(Of Integer)
            Dim r行要素 As 行要素クラス = Me.参現在ノード.指定行要素_行指定(r行index)
            ' Column 10 gets text coloring; columns 15, 16, 20 and 21 get numeric coloring, with
            ' negatives in red.
            Me.画面更新_文字セル着色(10, r行index)
            Me.画面更新_数字セル着色(15, r行index)
            Me.画面更新_数字セル着色(16, r行index)
            Me.画面更新_数字セル着色(20, r行index)
            Me.画面更新_数字セル着色(21, r行index)
            Select Case r行要素.パブ行属性
                ' Total-type rows have columns 11 and 12 aligned bottom-center; other rows keep
                ' the column default.
                Case 宣言.行属性.I小小計, 宣言.行属性.J小計, 宣言.行属性.K中計, 宣言.行属性.L合計, 宣言.行属性.N改計行

                    With Me.Item(11, r行index)
                        .Style.Alignment = DataGridViewContentAlignment.BottomCenter
                    End With
                    With Me.Item(12, r行index)
                        .Style.Alignment = DataGridViewContentAlignment.BottomCenter
                    End With

                Case Else
                    '******    センタリングしない
            End Select


            ' Cell formats run after the coloring above, so a 背景色 format, or a 文字色 format outside
            ' the quantity columns, overrides the color just set.
            If IsNothing(r行要素.セル書式リストくん) Then
            Else
                If IsNothing(r行要素.セル書式リストくん.実体書式リスト) Then
                Else
                    Dim r書式 As セル書式クラス
                    For Each r書式 In r行要素.セル書式リストくん.実体書式リスト
                        ' Each format names a column kind, which 参親父 maps to a grid column index.
                        ' 文字縮小 formats are only collected here and applied after the loop.
                        Dim r列id As Integer = Me.参親父.列種別_から_列番号取得(r書式.列種)
                        Me.書式からセット(r行要素, r列id, r行index, r書式)
                        If r書式.項目 = 宣言.書式要素.文字縮小 Then
                            r文字縮小.Add(r列id)
                        End If
                    Next
                End If
            End If

            ' The size is 75% of 選択後文字, so 12 pt gives 9 pt. The font is built only for a row
            ' that has cells to shrink.
            Dim r縮小用小フォント As Font = Nothing

            If r文字縮小.Count > 0 Then
                r縮小用小フォント = New Font(Me.参親父.アプリ設定.フォント_画面_選択後文字.Name, _
                Me.参親父.アプリ設定.フォント_画面_選択後文字.Size * 0.75)
                ' One small font instance is shared by all the shrunk cells of this row; a cell
                ' without a style gets a new one first.
                For Each r列idx As Integer In r文字縮小
                    Dim wcell As System.Windows.Forms.DataGridViewCell = Me.Item(r列idx, r行index)
                    If IsNothing(wcell.Style) = False Then
                        wcell.Style.Font = r縮小用小フォント
                    Else
                        wcell.Style = New System.Windows.Forms.DataGridViewCellStyle
                        wcell.Style.Font = r縮小用小フォント
                    End If
                Next
            End If
        Next

        ' The saved indexes are applied only when 判定_数値は範囲内です accepts them against 0 and the last
        ' row or column index of the rebuilt grid.
        If 判定_数値は範囲内です(0, Me.Rows.Count - 1, r初期スクロール行index, True) Then Me.FirstDisplayedScrollingRowIndex = r初期スクロール行index
        If 判定_数値は範囲内です(0, Me.Columns.Count - 1, r初期スクロール列index, True) Then Me.FirstDisplayedScrollingColumnIndex = r初期スクロール列index

        ' Selection is cleared after the rebuild, so a caller that needs a selection must set it
        ' after this call.
        Me.ClearSelection()
        Me.プラ手動で変更中 = r手動で変更中
        RaiseEvent イベント_表で画面更新が起きた()
    End Sub


    ''' <summary>
    ''' Applies one stored format to one cell, creating a style when the cell has none. Only フォント番号,
    ''' 背景色 and 文字色 items act. Other items, 文字縮小 included, return without change, because 画面更新_表テキスト
    ''' handles shrinking itself.
    ''' </summary>
    Public Sub 書式からセット(ByRef 引行要素 As 行要素クラス, ByVal 引列 As Integer, ByVal 引行 As Integer, ByVal 書式 As セル書式クラス)
        Dim r書式化セル As DataGridViewCell = Me.Item(引列, 引行)
        If IsNothing(r書式化セル.Style) Then r書式化セル.Style = New DataGridViewCellStyle
        With 書式
            Select Case .項目
                Case 宣言.書式要素.フォント番号
                    ' Unit, quantity and unit-price columns of both sets keep their column font; a
                    ' font-number format on them is ignored.
                    Select Case .列種
                        Case 宣言.列種別.単位0, 宣言.列種別.数量0, 宣言.列種別.単価0,
                            宣言.列種別.単位1, 宣言.列種別.数量1, 宣言.列種別.単価1
                            Exit Sub
                        Case Else
                            '************
                    End Select

                    Select Case .フォント番号
                        Case 宣言.フォント定義番号.ゴシック体
                            r書式化セル.Style.Font = Me.フォント_表ゴシック
                        Case 宣言.フォント定義番号.明朝体
                            r書式化セル.Style.Font = Me.フォント_表明朝
                        Case 宣言.フォント定義番号.太ゴシック体
                            r書式化セル.Style.Font = Me.フォント_表太ゴシック
                        Case 宣言.フォント定義番号.数字用
                            r書式化セル.Style.Font = Me.フォント_表数字
                        ' An unknown font number falls back to the gothic font.
                        Case Else
                            r書式化セル.Style.Font = Me.フォント_表ゴシック
                    End Select

                Case 宣言.書式要素.背景色
                    r書式化セル.Style.BackColor = .背景色
                    Select Case .列種
                        ' In the quantity columns the text color is set equal to the background,
                        ' so the number is drawn in the background color.
                        Case 宣言.列種別.数量0, 宣言.列種別.数量1
                            r書式化セル.Style.ForeColor = .背景色
                        Case Else

                    End Select

                Case 宣言.書式要素.文字色
                    Dim r色確定 As Color = .文字色
                    Select Case .列種
                        ' For quantity columns the color goes into the cell Tag instead of
                        ' ForeColor. 画面更新_表テキスト clears this Tag on a refresh without row changes.
                        Case 宣言.列種別.数量0, 宣言.列種別.数量1
                            '***************    数字のマイナス対応
                            r書式化セル.Tag = r色確定
                        Case Else
                            r書式化セル.Style.ForeColor = r色確定

                    End Select

                Case Else
                    Exit Sub
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Sums the widths of visible columns only. For example, visible widths of 30, 40 and 200 give
    ''' 270 whatever the hidden columns hold. The result depends on the widths and visibility set by
    ''' the layout.
    ''' </summary>
    Public ReadOnly Property 必要幅() As Integer
        Get
            Dim r値 As Integer

            Dim lastx列 As Integer = Me.ColumnCount - 1
            For x列 As Integer = 0 To lastx列
                If Me.Columns(x列).Visible = True Then
                    r値 += Me.Columns(x列).Width
                End If

            Next

            Return r値
        End Get
    End Property

    ''' <summary>
    ''' Sets the fixed look of the grid on each refresh: default and per-column cell styles, header
    ''' styles, sizes from the application settings, which columns show, and the header totals.
    ''' Columns 10, 11, 12, 15, 16, 17, 20, 21 and 22 are fixed positions here, while the unit and
    ''' quantity columns come from 参親父, so both must match the bound table.
    ''' </summary>
    Public Sub 画面更新_表初期レイアウト()
        Debug.Print("画面更新_表初期レイアウト")
        Me.プラ手動で変更中 = False

        Dim DefaultStyle As New DataGridViewCellStyle
        With DefaultStyle
            .Font = Me.参親父.アプリ設定.フォント_画面_選択後文字
            .Alignment = DataGridViewContentAlignment.BottomLeft
            .WrapMode = DataGridViewTriState.True
            .ForeColor = Color.Black
            .SelectionBackColor = Color.PowderBlue
            .SelectionForeColor = Color.Black
        End With
        Me.DefaultCellStyle = DefaultStyle
        Me.GridColor = Color.Gray

        Dim NumStyle As New DataGridViewCellStyle
        With NumStyle
            .Font = Me.参親父.アプリ設定.フォント_画面数字
            .Alignment = DataGridViewContentAlignment.BottomRight
            ' The format '#,0' shows whole numbers with group separators, for example 1234567 as
            ' 1,234,567.
            .Format = "#,0"
            .WrapMode = DataGridViewTriState.False
        End With

        Dim PerStyle As New DataGridViewCellStyle
        With PerStyle
            .Font = Me.参親父.アプリ設定.フォント_画面数字
            .Alignment = DataGridViewContentAlignment.TopRight
            ' Quantity columns use N3, three decimals, so 2.5 shows as 2.500, with white text
            ' aligned top-right.
            .Format = "N3"
            .ForeColor = Color.White
        End With

        Dim StrStyle As New DataGridViewCellStyle
        With StrStyle
            .Font = Me.参親父.アプリ設定.フォント_画面_選択後文字
            .Alignment = DataGridViewContentAlignment.BottomCenter
            .WrapMode = DataGridViewTriState.True
        End With

        Dim TiStyle As New DataGridViewCellStyle
        With TiStyle
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            .BackColor = Color.LightGray
            .Font = Me.参親父.アプリ設定.フォント_画面_選択後タイトル
        End With

        ' Header style for the second column set, marked by a pale green background.
        Dim TiStyleSelected As New DataGridViewCellStyle
        With TiStyleSelected
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            .BackColor = Color.PaleGreen
            .Font = Me.参親父.アプリ設定.フォント_画面_選択後タイトル
        End With


        Dim SubiStyle As New DataGridViewCellStyle
        With SubiStyle
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            .BackColor = Color.LightGray
            .Font = Me.参親父.アプリ設定.フォント_画面_連番用
        End With

        Me.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        Me.RowTemplate.Height = Me.参親父.アプリ設定.帳票設定_画面_明細高
        ' Users cannot add, delete, reorder or resize rows and columns, so heights and widths stay
        ' at the values set from the settings.
        Me.AllowUserToAddRows = False
        Me.AllowUserToDeleteRows = False
        Me.AllowUserToOrderColumns = False
        Me.AllowUserToResizeRows = False
        Me.AllowUserToResizeColumns = False
        Me.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ColumnHeadersHeight = Me.参親父.アプリ設定.帳票設定_画面_項目高
        Me.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

        Me.RowHeadersWidth = Me.参親父.アプリ設定.画面設定_タイトル幅
        Me.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        Me.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        Me.RowHeadersVisible = False
        Me.ColumnHeadersVisible = True
        Me.ScrollBars = ScrollBars.Both


#Region "列"
        Me.Columns(0).Visible = True
        Me.Columns(0).DefaultCellStyle = SubiStyle
        Me.Columns(0).Width = Me.参親父.アプリ設定.画面設定_連番列幅
        Me.Columns(0).HeaderText = "" '連番
        Me.Columns(0).ReadOnly = True

        Me.Columns(1).HeaderCell.Style = SubiStyle
        Me.Columns(1).DefaultCellStyle = SubiStyle
        Me.Columns(1).Visible = True
        Me.Columns(1).Width = Me.参親父.アプリ設定.画面設定_行要素列幅
        Me.Columns(1).HeaderText = "属性"
        Me.Columns(1).ReadOnly = True

        With Me.Columns(2)
            .Visible = True
            .Width = Me.参親父.アプリ設定.画面設定_行ID列幅
            .HeaderText = "行ID"
        End With

        With Me.Columns(3)
            .Visible = True
            .Width = Me.参親父.アプリ設定.画面設定_行ID列幅
            .HeaderText = "子明細ID"
        End With

        ' Columns 2 and 3 get widths and titles but are then hidden, so the Visible True set just
        ' above never shows.
        Me.Columns(2).Visible = False
        Me.Columns(3).Visible = False

        Me.Columns(4).Visible = False   '**************    隠し　今は使ってない
        Me.Columns(5).Visible = False   '****************    改計などのマーク用
        Me.Columns(6).Visible = False   '****************    改計などのマーク用
        Me.Columns(7).Visible = False   '****************    改計などのマーク用
        Me.Columns(8).Visible = False   '****************    改計などのマーク用
        Me.Columns(9).Visible = False   '****************    改計などのマーク用

        Me.ColumnHeadersDefaultCellStyle = TiStyle


        ' The unit and quantity columns of both sets are looked up on 参親父 rather than being fixed
        ' numbers.
        Dim r単位0索引 As Integer = Me.参親父._単位列0
        Dim r数量0索引 As Integer = Me.参親父._数量列0

        Dim r単位1索引 As Integer = Me.参親父._単位列1
        Dim r数量1索引 As Integer = Me.参親父._数量列1


        Me.Columns(10).Width = Me.参親父.アプリ設定.帳票設定_画面_記号幅
        Me.Columns(11).Width = Me.参親父.アプリ設定.帳票設定_画面_名称幅
        Me.Columns(12).Width = Me.参親父.アプリ設定.帳票設定_画面_仕様幅
        Me.Columns(r単位0索引).Width = Me.参親父.アプリ設定.帳票設定_画面_単位幅
        Me.Columns(r数量0索引).Width = Me.参親父.アプリ設定.帳票設定_画面_数量幅
        Me.Columns(15).Width = Me.参親父.アプリ設定.帳票設定_画面_単価幅
        Me.Columns(16).Width = Me.参親父.アプリ設定.帳票設定_画面_金額幅
        Me.Columns(17).Width = Me.参親父.アプリ設定.帳票設定_画面_備考幅

        Me.Columns(r単位1索引).Width = Me.参親父.アプリ設定.帳票設定_画面_単位幅
        Me.Columns(r数量1索引).Width = Me.参親父.アプリ設定.帳票設定_画面_数量幅
        Me.Columns(20).Width = Me.参親父.アプリ設定.帳票設定_画面_単価幅
        Me.Columns(21).Width = Me.参親父.アプリ設定.帳票設定_画面_金額幅
        Me.Columns(22).Width = Me.参親父.アプリ設定.帳票設定_画面_備考幅


        Me.Columns(10).DefaultCellStyle = StrStyle
        Me.Columns(r単位0索引).DefaultCellStyle = StrStyle
        Me.Columns(r数量0索引).DefaultCellStyle = PerStyle
        Me.Columns(15).DefaultCellStyle = NumStyle
        Me.Columns(16).DefaultCellStyle = NumStyle

        Me.Columns(r単位1索引).DefaultCellStyle = StrStyle
        Me.Columns(r数量1索引).DefaultCellStyle = PerStyle
        Me.Columns(20).DefaultCellStyle = NumStyle
        Me.Columns(21).DefaultCellStyle = NumStyle

        Me.Columns(r単位1索引).HeaderCell.Style = TiStyleSelected
        Me.Columns(r数量1索引).HeaderCell.Style = TiStyleSelected
        Me.Columns(20).HeaderCell.Style = TiStyleSelected
        Me.Columns(21).HeaderCell.Style = TiStyleSelected
        Me.Columns(22).HeaderCell.Style = TiStyleSelected

        Me.Columns(10).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_記号
        Me.Columns(11).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_名称
        Me.Columns(12).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_仕様
        Me.Columns(r単位0索引).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_単位
        Me.Columns(r数量0索引).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_数量
        Me.Columns(15).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_単価
        Me.Columns(16).HeaderText = ""

        Me.Columns(17).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_備考

        Me.Columns(r単位1索引).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_単位1
        Me.Columns(r数量1索引).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_数量1
        Me.Columns(20).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_単価1
        Me.Columns(21).HeaderText = ""


        Dim db金額0 As Long = Me.参現在ノード._ノード合計_フル計算ではない(0, Me.参親父)
        Dim db金額1 As Long = Me.参現在ノード._ノード合計_フル計算ではない(1, Me.参親父)
        Dim r表示用0 As String = String.Format("{0:#,0}　", db金額0)
        Dim r表示用1 As String = String.Format("{0:#,0}　", db金額1)

        Me.Columns(16).HeaderCell.Tag = r表示用0
        Me.Columns(21).HeaderCell.Tag = r表示用1

        Me.Columns(22).HeaderText = Me.参親父.アプリ設定.帳票設定_タイトル文字_備考1

        Dim r予算非表示 As Boolean = Not Me.参親父.ポプリ設定.画面表示_予算欄を表示する

        ' When the budget display setting is off, columns 18 to 22 are hidden, and 必要幅 no longer
        ' counts them.
        If r予算非表示 Then
            Me.Columns(18).Visible = False
            Me.Columns(19).Visible = False
            Me.Columns(20).Visible = False
            Me.Columns(21).Visible = False
            Me.Columns(22).Visible = False

        End If

        ' Freezing column 12 keeps it and every column to its left in place while scrolling
        ' sideways.
        Me.Columns(12).Frozen = True
#End Region

        ' This loop runs last, so every column ends editable and unsortable, including columns 0
        ' and 1 marked ReadOnly above.
        For Each wcol As DataGridViewColumn In Me.Columns
            wcol.SortMode = DataGridViewColumnSortMode.NotSortable
            wcol.ReadOnly = False
        Next
    End Sub

    ''' <summary>
    ''' Sets the text of the first cell of row 0 when it is a button cell; other cell types are left
    ''' alone. Row 0 is read directly, so at least one row must exist.
    ''' </summary>
    Private Sub 先頭ボタンセル文字セット()
        Dim row As DataGridViewRow = Me.Rows(0)
        Dim cell As DataGridViewCell = row.Cells(0)
        If TypeOf (cell) Is DataGridViewButtonCell Then
            Dim button_cell As DataGridViewButtonCell = cell
            button_cell.Value = "任意の文字"
        End If
    End Sub

#Region " "
    ''' <summary>
    ''' Returns nodes from the current node ID downward, taken from 参親父 with False and 通常と別紙全部 as
    ''' passed.
    ''' </summary>
    Public Function リスト取得_現在ノード以下リスト_参照() As List(Of ノードクラス)
        Return Me.参親父.リスト取得_指定ノード以下ノードリスト(Me.現在ノードID, False, 宣言.別紙明細は.通常と別紙全部)
    End Function

#End Region

    ''' <summary>
    ''' The order is fixed: clear totals, add the page, rebuild the grid from the changed node, then
    ''' write the log with the node's title.
    ''' </summary>
    Public Sub 頁追加()
        '***************************
        '****    合計を初期化してから追加・再計算する
        Me.参現在ノード.合計行クリア_空白行化()
        Me.参現在ノード.空白頁追加(Me.参親父)
        Me.画面更新_表テキスト()
        Me.安藤ログ追加("頁の追加")
    End Sub

    ''' <summary>
    ''' On mouse-up, widens a cell selection to whole rows. In column 0 or the attribute column,
    ''' every row holding a selected cell is selected, unless a selected cell lies in another
    ''' column, which leaves the selection as it is. In other columns, rows from the lowest to the
    ''' highest selected row are filled in when 判定_マウスアップで行選択希望状態です allows it.
    ''' </summary>
    Private Sub _表画面クラス_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Me.CellMouseUp
        If e.ColumnIndex = 0 Or e.ColumnIndex = 宣言.表1.表_MM行属性列 Then
            '***************    記号・名称列なら複数選択でよい
            If Me.SelectedCells.Count > 1 Then
                '****************    複数選択列対象列外の可能性判定
                For Each wCell As DataGridViewCell In Me.SelectedCells
                    If wCell.ColumnIndex = 0 Or wCell.ColumnIndex = 宣言.表1.表_MM行属性列 Then
                        '*********    ok
                    Else
                        '******************    列外なのでバラバラ選択の可能性あり
                        Exit Sub
                    End If
                Next
            End If
            ' A row can be listed once per selected cell; selecting it again changes nothing.
            Dim r選択行リスト As New List(Of Integer)
            For Each wCell As DataGridViewCell In Me.SelectedCells
                r選択行リスト.Add(wCell.RowIndex)
            Next
            For i As Integer = 0 To r選択行リスト.Count - 1
                Dim r行 As Integer = r選択行リスト(i)
                Me.Rows(r行).Selected = True
            Next
        Else
            '******************    明細行でのバラバラ選択の場合は最大を埋める
            Dim r最小行 As Integer
            Dim r最大行 As Integer
            If 判定_マウスアップで行選択希望状態です(r最小行, r最大行, e.RowIndex) = True Then
                For i行 As Integer = r最小行 To r最大行
                    Me.Rows(i行).Selected = True
                Next
            Else
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds the lowest and highest rows among the selected cells and returns them through 最小行 and
    ''' 最大行. The result is True only when the mouse row lies in that span and the attribute-column
    ''' cell of every row in it is selected. Example: selected cells in rows 3 and 6, mouse on row
    ''' 5, and attribute cells of rows 3 to 6 all selected gives True with 3 and 6.
    ''' </summary>
    Private Function 判定_マウスアップで行選択希望状態です(ByRef 最小行 As Integer, ByRef 最大行 As Integer, ByVal マウス行 As Integer) As Boolean
        ' Returns False first when 判定_行選択状態_単行又は複数行_バラバラではない holds, leaving 最小行 and 最大行 unset.
        If 判定_行選択状態_単行又は複数行_バラバラではない() Then
            Debug.Print("行選択ytrue　終了")
            Return False
        End If

        最小行 = Me.参現在ノード.最大行idx
        最大行 = 0
        Dim r最初の選択行は見つけました As Boolean = False

        '**********    isIsNot行選択ジャッジ

        '***   プラ10 数量列zの選択解除を実行した時
        '***   行ヘッダークリックもしくは組織四角がcellseleccted=1になっていて
        '***   エラーになるのでこちらからの時はカウン無関係に行う事に変更　9/27
        '================================================

        For Each wCell As DataGridViewCell In Me.SelectedCells
            ' Starting from 最大行idx and 0, each selected cell narrows the span toward its own row.
            If 最小行 > wCell.RowIndex Then 最小行 = wCell.RowIndex
            If 最大行 < wCell.RowIndex Then 最大行 = wCell.RowIndex

        Next


        ' When 最大行idx is above zero and no cell is selected, the start values stay crossed and
        ' False is returned.
        If 最大行 < 最小行 Then Return False
        ' A mouse row outside the span ends the function with its default False.
        If 判定_数値は範囲内です(最小行, 最大行, マウス行, True) = False Then Exit Function
        For i行 As Integer = 最小行 To 最大行
            If Me.Item(宣言.表1.表_MM行属性列, i行).Selected = False Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' Custom painting for a header cell. It draws the background and selection, three dashed guide
    ''' lines in the lower half, the amount title in the upper half and the Tag text in the lower
    ''' half. It then lets the grid paint the remaining parts and marks the event handled. It acts
    ''' only when the background is among the parts to paint.
    ''' </summary>
    Private Sub オーナードロー項目行(sender As Object, e As DataGridViewCellPaintingEventArgs)
        Dim r列索引 As Integer = e.ColumnIndex
        Dim r表題セル As DataGridViewCell = Me.Columns(e.ColumnIndex).HeaderCell
        '************************************************************************
        '****    項目行の場合は、表題と単位（tag)を書き込み
        '************************************************************************


        If (e.PaintParts And DataGridViewPaintParts.Background) = DataGridViewPaintParts.Background Then
            ' Only the background and selection-background bits that were requested are painted
            ' first, so the custom drawing lands on top of them.
            Dim r絵_背景選択 As DataGridViewPaintParts = (e.PaintParts And (DataGridViewPaintParts.Background Or DataGridViewPaintParts.SelectionBackground))
            '************
            '************    背景・選択描画
            '************
            e.Paint(e.ClipBounds, r絵_背景選択)

            '********    項目行　文字・背景・選択背景 描画
            Dim y1 As Decimal = e.CellBounds.Y
            Dim x1 As Decimal = e.CellBounds.X
            Dim x2 As Decimal = x1 + e.CellBounds.Width
            ' y2 is the vertical middle, splitting the cell into a title half and a total half; a
            ' cell 40 high at y=100 gives y2=120 and y3=140.
            Dim y2 As Decimal = y1 + e.CellBounds.Height / 2
            Dim y3 As Decimal = y1 + e.CellBounds.Height

            Dim p As New Pen(Color.WhiteSmoke, 1)
            p.DashStyle = Drawing2D.DashStyle.Dash

            ' The guide lines sit where the amount cells draw their digit-group lines: 2.5 × 11 = 27.5,
            ' 2.5 × 21 = 52.5 and 2.5 × 31 = 77.5 pixels from the cell's left edge.
            Dim w5 As Decimal = 基準幅 * 比率2
            Dim w4 As Decimal = 基準幅 * (比率2 + 比率3)
            Dim w3 As Decimal = 基準幅 * (比率2 + 比率3 + 比率3)

            e.Graphics.DrawLine(p, x1 + w5, y2, x1 + w5, y3)
            e.Graphics.DrawLine(p, x1 + w4, y2, x1 + w4, y3)
            e.Graphics.DrawLine(p, x1 + w3, y2, x1 + w3, y3)
            p.Dispose()

            '********    項目行項目文字　描画
            Dim r項目文字 As String = ""
            ' Only columns 16 and 21 get a title here; other columns draw an empty title.
            Select Case r列索引
                Case 16
                    r項目文字 = Me.参親父.アプリ設定.帳票設定_タイトル文字_金額
                Case 21
                    r項目文字 = Me.参親父.アプリ設定.帳票設定_タイトル文字_金額1
            End Select

            '********    項目行Unit(税抜き金額）描画
            Dim r項目Unit As String = r表題セル.Tag


            Dim r文字項目 As New RectangleF(x1, y1, e.CellBounds.Width, e.CellBounds.Height / 2)
            ' The total's rectangle is 3 pixels narrower than the cell, so its right- and
            ' bottom-aligned text stops 3 pixels short of the right edge.
            Dim r文字Unit As New RectangleF(x1, y2, e.CellBounds.Width - 3, e.CellBounds.Height / 2)

            Dim f項目フォント As Font = Me.参親父.アプリ設定.フォント_画面タイトルゴシック
            Dim fUnitフォント As Font = Me.参親父.アプリ設定.フォント_画面数字

            Dim sf項目文字 As New StringFormat()
            sf項目文字.Alignment = StringAlignment.Center
            sf項目文字.LineAlignment = StringAlignment.Center

            Dim sfUnit文字 As New StringFormat()
            sfUnit文字.Alignment = StringAlignment.Far
            sfUnit文字.LineAlignment = StringAlignment.Far

            Dim defaultColor As Color = Color.Black

            '***************        フォントブラシとdrawstring
            Dim defaultBrush As Brush = New SolidBrush(defaultColor)
            e.Graphics.DrawString(r項目文字, f項目フォント, defaultBrush, r文字項目, sf項目文字)
            e.Graphics.DrawString(r項目Unit, fUnitフォント, defaultBrush, r文字Unit, sfUnit文字)
            defaultBrush.Dispose()
            sf項目文字.Dispose()
            sfUnit文字.Dispose()
            '****************
            Dim r絵_背景各前 As DataGridViewPaintParts = (e.PaintParts And Not r絵_背景選択 And Not DataGridViewPaintParts.ContentForeground)

            e.Paint(e.ClipBounds, r絵_背景各前)

            ' Handled tells the grid not to paint this cell again itself.
            e.Handled = True
        End If

    End Sub

End Class
