''' <summary>
''' Shows one level of a node tree as owner-drawn tabs and reports which node the user picks. セット親父
''' must run first, because it stores the object that 上ノード切替 and 下ノード切替 use to look up a node and
''' its parent or grandparent. Those two methods then pass an upper node and a lower node to 画面更新.
''' 画面更新 rebuilds the tabs as a link to the upper level plus one tab per child, each named by node
''' ID, and selects the lower node's tab. A mouse flag makes only mouse-driven selections raise
''' イベント_ノード切替クリック with the chosen tab's ID.
''' </summary>
Public Class _ノードタブクラス
    Inherits System.Windows.Forms.TabControl


    Private 参親父 As 親父クラス
    Private 参現在ノード As ノードクラス

    Private 手動でセレクト As Boolean = False

    Public Sub New()
        ' Owner drawing makes DrawItem fire for every tab, which タブの色を設定 handles.
        DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
    End Sub

    Private Sub タブの色を設定(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
        Handles MyBase.DrawItem

        Dim tabControl1 As System.Windows.Forms.TabControl = CType(sender, System.Windows.Forms.TabControl)

        'タブのテキストを取得
        Dim tabText As String = tabControl1.TabPages(e.Index).Text

        '選択されているか調べ、色を決定する
        Dim backBrush As System.Drawing.Brush
        Dim foreBrush As System.Drawing.Brush
        ' The Selected bit is masked out of the state flags, so other bits such as focus do not
        ' change the colour.
        If (e.State And System.Windows.Forms.DrawItemState.Selected) = _
            System.Windows.Forms.DrawItemState.Selected Then
            '選択されている場合
            backBrush = System.Drawing.Brushes.Navy
            foreBrush = System.Drawing.Brushes.White
        Else
            '選択されていない場合
            backBrush = System.Drawing.Brushes.DimGray
            foreBrush = System.Drawing.Brushes.WhiteSmoke
        End If

        'タブのテキストを描画する方法を決定する
        Dim sf As New System.Drawing.StringFormat
        sf.Alignment = System.Drawing.StringAlignment.Center
        sf.LineAlignment = System.Drawing.StringAlignment.Center
        sf.FormatFlags = System.Drawing.StringFormatFlags.NoWrap

        'タブを塗りつぶす
        e.Graphics.FillRectangle(backBrush, e.Bounds)

        'タブにテキストを描画する
        e.Graphics.DrawString(tabText, e.Font, foreBrush, CType(e.Bounds, System.Drawing.RectangleF), sf)

    End Sub


    Public Sub セット親父(ByRef 引親父 As 親父クラス)
        参親父 = 引親父
        ' This sets the tab height from the parent's display settings.
        FontHeight = 参親父.ポプリ設定.画面表示_ノードタブ文字高さ
    End Sub

    Public Event イベント_ノード切替クリック(ByVal 引ノードID As Integer)
    Public Sub 上ノード切替(ByRef 引現在ノードID As Integer)

        Dim 現在Node As ノードクラス = 参親父.指定ノード(引現在ノードID)
        If IsNothing(現在Node) Then
            MsgBox("ノードリストに不明のノードが指定されました")
            Exit Sub
        End If

        ' Moving up makes the grandparent the upper node and the parent the selected node.
        Dim 祖父Node As ノードクラス = 現在Node.参祖父ノード(参親父)
        Dim 親Node As ノードクラス = 現在Node.参親ノード(参親父)

        画面更新(祖父Node, 親Node)

    End Sub

    Public Sub 下ノード切替(ByRef 引現在ノードID As Integer)

        Dim 現在Node As ノードクラス = 参親父.指定ノード(引現在ノードID)
        If IsNothing(現在Node) Then
            MsgBox("ノードリストに不明のノードが指定されました")
            Exit Sub
        End If

        Dim 親Node As ノードクラス = 現在Node.参親ノード(参親父)

        画面更新(親Node, 現在Node)

    End Sub


    Public Sub 最上位アイテム追加()

        TabPages.Add(0, "■最上位明細")

    End Sub


    Public Sub 画面更新(ByVal 引上ノード As ノードクラス, ByVal 引下ノード As ノードクラス)

        ' A rebuild is no mouse selection, even with the mouse still over the tabs.
        手動でセレクト = False
        ' The flag is already False, so the selection changes caused by clearing and re-adding
        ' tabs raise no switch event.
        TabPages.Clear()

        If IsNothing(引上ノード) Then
            最上位アイテム追加()
            Exit Sub
        End If

        Select Case 引上ノード.ノードID
            Case -1, 0
                最上位アイテム追加()
            Case Else
                ' The tab's Name holds the upper node's ID, so picking it switches to that node.
                Me.TabPages.Add(引上ノード.ノードID.ToString(), "▲ 上位へ")
        End Select

        ' The value is the string "0", matching the name of the top-level tab; if no name matches,
        ' index 0 is selected.
        Dim 選択タブIndex As String = 0 ' 最上位明細を選択中にしておく

        ' For example, with upper ID 5, children 7 and 9 and lower ID 9, the tabs are named "5",
        ' "7" and "9", and index 2 ends up selected.
        For Each 子Node As ノードアイテム In 引上ノード.子ノードリスト
            If 子Node.ノードID = 引下ノード.ノードID Then
                選択タブIndex = 子Node.ノードID.ToString()
            End If
            TabPages.Add(子Node.ノードID.ToString(), 子Node.タイトル)
        Next

        Dim 表示開始タブindex As Integer = 0
        For I = 0 To TabPages.Count - 1
            If TabPages(I).Name = 選択タブIndex Then
                表示開始タブindex = I
            End If
        Next
        SelectedIndex = 表示開始タブindex

    End Sub

    Private Sub _ノードタブクラス_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        手動でセレクト = False
    End Sub

    Private Sub _ノードタブクラス_MouseEnter(sender As Object, e As System.EventArgs) Handles Me.MouseEnter
        手動でセレクト = True
    End Sub

    Private Sub _ノードタブクラス_MouseLeave(sender As Object, e As System.EventArgs) Handles Me.MouseLeave
        手動でセレクト = False
    End Sub

    Private Sub _ノードタブクラス_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        手動でセレクト = True
    End Sub

    ''' <summary>
    ''' The handler exits without cancelling when the flag is off, so the tab still changes but no
    ''' event is raised. Resetting the flag means each mouse movement counts for only one selection.
    ''' </summary>
    Private Sub _ノードタブクラス_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles Me.Selecting

        'マウス操作でないとき(属性変更などによる画面更新時)にはタブ切り替えは起きない
        If 手動でセレクト = False Then Exit Sub
        手動でセレクト = False

        If 判定整数かどうか(TabPages.Item(e.TabPageIndex).Name) = False Then
            MsgBox("数字ちゃうがな　キャンセルや")

            MsgBox(Me.TabPages(e.TabPageIndex).Name)
            e.Cancel = True
            Exit Sub
        End If

        ' The tab name converts implicitly from String to Integer.
        Dim TabIndexID As Integer = TabPages.Item(e.TabPageIndex).Name

        Select Case TabIndexID
            Case -2 '子明細は作成されているが table明細コード に登録されていない
                Dim SelectedTabName As String = TabPages.Item(e.TabPageIndex).Text
                MsgBox(SelectedTabName + "にはまだ子明細が作成されていません。" + vbNewLine + _
                       "親明細の画面から開いてください。", MsgBoxStyle.Exclamation)
                ' Cancelling keeps the previously selected tab.
                e.Cancel = True
            Case Is < 0 '親行選択時に、子行が存在しない（明細コード 内に登録されていない）
                ' Other negative IDs are not cancelled, so the tab is selected but no event is
                ' raised.
                MsgBox("明細がありません", MsgBoxStyle.Exclamation)
                Debug.Print("子明細がありませんので終了")
            Case Else
                RaiseEvent イベント_ノード切替クリック(TabIndexID)
        End Select

    End Sub

End Class
