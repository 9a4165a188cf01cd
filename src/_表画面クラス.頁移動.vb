' Adds paging, hover feedback and a copy-from-above command to the grid. Paging moves
' FirstDisplayedScrollingRowIndex by the configured rows per page, 帳票設定_頁行数. The Scroll handler
' compares the current page with 元の頁数, so イベント_頁変わった is raised only when the page number changes.
' In the row-attribute and sticky-note columns, entering a cell sets its Tag to 1 and a tooltip,
' while leaving or pressing clears the Tag; each then repaints. The copy command fills a blank row
' with a deep copy of the nearest normal row with text above it. The delegate types for the
' class's events are declared at the end.
Option Strict On
Imports System.ComponentModel

Partial Public Class _表画面クラス
    Inherits DataGridView

    Public Event イベント_頁変わった As イベント_頁変わったEventHandler

    ''' <summary>
    ''' Finds the target row from the selection, then walks upward past blank rows and past normal
    ''' rows whose symbol, name and spec are all empty. The first normal row with text is copied
    ''' into the target. A target at row 0, or a target that is not blank, ends the command.
    ''' </summary>
    Public Sub 表コマンド_挿入_直上行()
        '新規挿入の場合は,空白行で行う
        '他のコマンドは，通常行で行う
        '挿入するデータは、直上行をコピーするのが基本
        Dim 直上行 As Integer

        Dim 行数 As Integer
        Dim 列数 As Integer


        ' When 判定_セル選択中_単セル_10以上 is False, exactly one whole row must be selected instead.
        If 判定_セル選択中_単セル_10以上() = False Then
            If 判定_行選択状態_単行選択() = False Then  'チェック
                MsgBox("直上の行をコピーします" & vbCrLf & "単一のセル又は行を選択して実行してください")
                Exit Sub
            End If
            行数 = Rows.Count - 1
            ' The scan runs bottom-up and stops at the first selected row it meets.
            For y As Integer = 行数 To 0 Step -1
                'チェック
                If Rows(y).Selected = True Then   'チェック
                    直上行 = y
                    Exit For
                End If
            Next

        Else

            行数 = Rows.Count - 1
            ' Exit For only leaves the column loop, so the scan goes on through later rows and 直上行
            ' ends as the last row holding a selected cell.
            For y As Integer = 0 To 行数
                '列ループ
                列数 = Columns.Count - 1
                For x As Integer = 0 To 列数
                    Dim セル As DataGridViewCell
                    セル = Me.Item(x, y)
                    'チェック
                    If セル.Selected = True Then   'チェック
                        直上行 = y
                        Exit For
                    End If
                Next
            Next

        End If


        ' 直上行 stays 0 when no selection is found, so "not found" and "row 0" both end here; row 0
        ' also has nothing above it to copy.
        If 直上行 = 0 Then
            Exit Sub
            '先頭に挿入はできない
        Else

            ' The flag is raised before the checks and set back to False only on the path where a
            ' copy is made.
            Debug.Print("直上行を挿入で　Me.プラ手動で変更中 = true")

            プラ手動で変更中 = True
            'チェック
            'チェック

            Dim 判定属性 As 宣言.行属性
            判定属性 = 参現在ノード.行要素リスト(直上行).パブ行属性  'チェック

            ' Only a blank row may be overwritten, because the whole row element is replaced.
            If 判定属性 = 宣言.行属性.B空白行 Then
            Else
                MsgBox("空白行で実行してください")
                Exit Sub

            End If

            ' If every row above is blank or an empty normal row, the loop ends without copying
            ' and without a message.
            For y As Integer = 直上行 - 1 To 0 Step -1
                Dim 行要素 As 行要素クラス

                行要素 = 参現在ノード.指定行要素_行指定(y)


                'チェック
                Dim 判定属性2 As 宣言.行属性
                判定属性2 = 行要素.パブ行属性  'チェック

                If 判定属性2 = 宣言.行属性.B空白行 Then
                Else
                    Select Case 判定属性2
                        Case 宣言.行属性.E通常行
                            Dim 判定文字列 As String

                            判定文字列 = 行要素._記号 & 行要素._名称 & 行要素._仕様

                            ' A normal row with empty symbol, name and spec counts as empty,
                            ' so the search keeps going upward.
                            If 判定文字列.Length > 0 Then

                                ' The deep copy would carry the source row's ID, so the target's
                                ' ID is saved and written back. For example, copying row 3 (ID 41)
                                ' into row 5 (ID 57) leaves row 5 with row 3's contents and ID 57.
                                Debug.Print("直上行を挿入で　Me.プラ手動で変更中 = False")

                                プラ手動で変更中 = False

                                'チェック
                                'チェック
                                Dim コピー元行ID As Integer
                                コピー元行ID = 参現在ノード.行要素リスト(直上行).行ID

                                参現在ノード.行要素リスト(直上行) = 拡張.深コピ(Of 行要素クラス)(行要素)       'チェック

                                参現在ノード.行要素リスト(直上行).行ID = コピー元行ID     'チェック

                                画面更新_表テキスト(False)

                                安藤ログ追加("上行をコピー挿入")

                                ' Exit For stops the search after the first copy, once the redraw
                                ' and the log entry are done.
                                ClearSelection()
                                Exit For
                            Else
                                Continue For

                            End If
                        ' Any other row attribute met first ends the search with a message, even
                        ' if a normal row with text lies further up.
                        Case Else
                            'チェック
                            MsgBox("通常行しかコピーできません")
                            Exit For

                    End Select
                End If
            Next
        End If


    End Sub
    Public ReadOnly Property 現在親ノードID() As Integer
        Get
            ' Gives 0 as the parent ID when 現在ノードID is Nothing; otherwise it reads the parent ID
            ' from 参現在ノード.
            If IsNothing(現在ノードID) = True Then
                Return 0
            Else
                Return 参現在ノード.親ノードID
            End If

        End Get

    End Property
    Public Sub 一番下に移動()

        ' Aims at the last row index, Rows.Count - 1.
        FirstDisplayedScrollingRowIndex = -1 + Rows.Count

        Refresh()


    End Sub
    Public Sub 一番上に移動()

        FirstDisplayedScrollingRowIndex = 0

        Refresh()


    End Sub
    Public Sub ページアップ()

        ' Clamps at row 0. With 頁行数 40, a first row of 25 gives 25 - 40 < 0, so the view goes to
        ' row 0; a first row of 100 goes to row 60.
        If FirstDisplayedScrollingRowIndex - 参親父.アプリ設定.帳票設定_頁行数 < 0 Then
            FirstDisplayedScrollingRowIndex = 0
        Else
            FirstDisplayedScrollingRowIndex -= 参親父.アプリ設定.帳票設定_頁行数
        End If
        Refresh()


    End Sub
    Public Sub ページダウン()

        ' Clamps at the last row. With 120 rows and 頁行数 40, a first row of 90 gives 130 > 119, so
        ' the view goes to row 119; a first row of 40 goes to row 80.
        If FirstDisplayedScrollingRowIndex + 参親父.アプリ設定.帳票設定_頁行数 > Rows.Count - 1 Then
            FirstDisplayedScrollingRowIndex = -1 + Rows.Count
        Else
            FirstDisplayedScrollingRowIndex += 参親父.アプリ設定.帳票設定_頁行数
        End If


        Refresh()


    End Sub
    Public ReadOnly Property 頁数_現在表示中() As Integer
        Get
            Dim 先頭行 As Integer
            先頭行 = FirstDisplayedScrollingRowIndex
            Dim 頁行数 As Integer
            頁行数 = 参親父.アプリ設定.帳票設定_頁行数

            ' The page number is 1-based and comes from the first displayed row. With 頁行数 40, rows
            ' 0 to 39 give page 1, and row 40 gives Ceiling(41 / 40) = 2.
            Dim 頁数 As Integer
            頁数 = CInt(Math.Ceiling((先頭行 + 1) / 頁行数))
            Return 頁数

        End Get
    End Property
    ''' <summary>
    ''' A press in a marker column clears the hover Tag set by CellMouseEnter and repaints the whole
    ''' grid. Header cells (negative indexes) and all other columns are ignored.
    ''' </summary>
    Private Sub _表画面クラス_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Me.CellMouseDown
        If e.ColumnIndex < 0 Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Select Case e.ColumnIndex
            Case 宣言.表1.表_MM行属性列, 宣言.表1.表_MMふせん列

            Case Else
                Exit Sub
        End Select

        Dim 考セル As DataGridViewCell
        考セル = Me.Item(e.ColumnIndex, e.RowIndex)

        考セル.Tag = Nothing
        Refresh()

    End Sub

    ''' <summary>
    ''' Read-only state is decided by the row element for the given column.
    ''' </summary>
    Public ReadOnly Property 読取専用(ByVal 仮列 As Integer, ByVal 仮行 As Integer) As Boolean
        Get
            ' The row element of 仮行 in the current node decides, and 参親父 is passed on to it.
            Dim 考行要素 As 行要素クラス
            考行要素 = Me.参現在ノード.指定行要素_行指定(仮行)
            Return 考行要素.読取専用(仮列, 参親父)


        End Get
    End Property

    ''' <summary>
    ''' Reacts only in the two marker columns, and sets the tooltip before flagging the cell with
    ''' Tag = 1.
    ''' </summary>
    Private Sub _表画面クラス_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellMouseEnter
        If e.ColumnIndex < 0 Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Select Case e.ColumnIndex
            Case 宣言.表1.表_MM行属性列, 宣言.表1.表_MMふせん列

            Case Else
                Exit Sub
        End Select

        Dim 行 As Integer
        行 = e.RowIndex
        Dim 考セル As DataGridViewCell
        考セル = Me.Item(e.ColumnIndex, e.RowIndex)


        Dim 振行要素 As 行要素クラス
        振行要素 = 指定行要素_行指定(行)


        ' ふせん1から8 is used directly as the index into 文字列リスト_ふせん; 0 means the row has no note, so a
        ' hint is shown instead.
        If 振行要素.ふせん1から8 > 0 Then
            考セル.ToolTipText = 参親父.ポプリ設定.文字列リスト_ふせん(振行要素.ふせん1から8)
        Else
            考セル.ToolTipText = "クリックでふせんと行属性を設定できます"
        End If


        考セル.Tag = 1
        ' Repaints only this cell, unlike the full Refresh in CellMouseDown.
        Me.InvalidateCell(考セル)
    End Sub

    ''' <summary>
    ''' Mirrors CellMouseEnter by clearing the Tag, so the cell is redrawn without the hover flag.
    ''' </summary>
    Private Sub _表画面クラス_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellMouseLeave
        If e.ColumnIndex < 0 Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Select Case e.ColumnIndex
            Case 宣言.表1.表_MM行属性列, 宣言.表1.表_MMふせん列

            Case Else
                Exit Sub
        End Select

        Dim 考セル As DataGridViewCell
        考セル = Me.Item(e.ColumnIndex, e.RowIndex)

        考セル.Tag = Nothing
        Me.InvalidateCell(考セル)
    End Sub
    ''' <summary>
    ''' Last page number reported through イベント_頁変わった. It starts at 0, so the first scroll that shows
    ''' page 1 or later raises the event.
    ''' </summary>
    Private 元の頁数 As Integer
    ''' <summary>
    ''' Scrolling within a page leaves the page number unchanged and raises nothing.
    ''' </summary>
    Private Sub _表画面クラス_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Me.Scroll
        If Me.元の頁数 = 頁数_現在表示中() Then
            Exit Sub
        End If
        Me.元の頁数 = 頁数_現在表示中()
        RaiseEvent イベント_頁変わった()

    End Sub

    Private Sub _表画面クラス_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

    End Sub

    Public Delegate Sub イベント_ふせんクリックされたEventHandler(ByVal sender As Object, ByVal 行 As Integer, ByVal 列 As Integer)
    Public Delegate Sub イベント_カレントセル更新EventHandler(ByVal sender As Object, ByVal 行 As Integer, ByVal 列 As Integer)
    Public Delegate Sub イベント_セルマウスダウンEventHandler(ByVal e As DataGridViewCellMouseEventArgs)
    Public Delegate Sub イベント_一般セルが右クリックされたEventHandler(ByVal sender As Object, ByVal 行 As Integer, ByVal 列 As Integer)
    Public Delegate Sub イベント_単位が右クリックされたEventHandler(ByVal sender As Object, ByVal 行 As Integer, ByVal 列 As Integer)
    ''' <summary>
    ''' 安藤里道クラス is passed ByRef, so a handler can replace the caller's reference.
    ''' </summary>
    Public Delegate Sub イベント_安藤更新EventHandler(ByVal sender As Object, ByRef 引安藤さん As 安藤里道クラス)
    Public Delegate Sub イベント_現在ノード更新EventHandler(ByVal 引ノード As ノードクラス)
    Public Delegate Sub イベント_自動保存呼出EventHandler()
    Public Delegate Sub イベント_行が足りなくなりましたEventHandler()
    Public Delegate Sub イベント_行メニュークリックされたEventHandler(ByVal sender As Object, ByVal 行 As Integer, ByVal 列 As Integer)
    Public Delegate Sub イベント_行属性クリックされたEventHandler(ByVal sender As Object, ByVal 行 As Integer, ByVal 列 As Integer)
    Public Delegate Sub イベント_表で画面更新が起きたEventHandler()
    Public Delegate Sub イベント_表コマンドからセル変更したEventHandler(ByVal 文字列 As String)
    Public Delegate Sub イベント_頁変わったEventHandler()
    ''' <summary>
    ''' The key events pass no arguments, so a handler only learns which key combination fired.
    ''' </summary>
    Public Delegate Sub ボタンイベント_CTRL_AボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_BボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_DELETEボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_DownボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_DボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_FボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_GボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_LEFTボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_PボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_QボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_RIGHTボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_SボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_UPボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_VボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_XボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_YボタンEventHandler()
    Public Delegate Sub ボタンイベント_CTRL_ZボタンEventHandler()
    Public Delegate Sub ボタンイベント_DELETEボタンEventHandler()
    Public Delegate Sub ボタンイベント_ESCボタンEventHandler()
    Public Delegate Sub ボタンイベント_F1ボタンEventHandler()
    Public Delegate Sub ボタンイベント_F3ボタンEventHandler()
    Public Delegate Sub ボタンイベント_F4ボタンEventHandler()
    Public Delegate Sub ボタンイベント_F5ボタンEventHandler()
    Public Delegate Sub ボタンイベント_F6ボタンEventHandler()
    Public Delegate Sub ボタンイベント_F7ボタンEventHandler()
    Public Delegate Sub ボタンイベント_INSERTボタンEventHandler()
    Public Delegate Sub ボタンイベント_PageDownボタンEventHandler()
    Public Delegate Sub ボタンイベント_PageUpボタンEventHandler()
    Public Delegate Sub 現在行属性更新EventHandler(ByVal 引行属性 As 宣言.行属性)
End Class
