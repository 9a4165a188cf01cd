''' <summary>
''' A ListView in details view that shows one level of a node tree. The first row points upward: a
''' top-level row, or an "up" row carrying the upper node's ID. The rows below it are the upper
''' node's children, and the child matching the lower node is highlighted. Each 切替 method looks up a
''' node ID through the owner given to セット親父, picks an ancestor pair and passes it to 画面更新. Every
''' row keeps its node ID in a hidden zero-width second column, which the mouse handler reads to
''' raise イベント_ノード切替クリック. セット親父 must run before any switch or セット行高さ call, since they read the
''' owner.
''' </summary>
Public Class _ノードビュー
    Inherits Windows.Forms.ListView
    Private 参親父 As 親父クラス
    Private 参現在ノード As ノードクラス
    ''' <summary>
    ''' Set True when 画面更新 gets no upper node and only the top-level row is listed, and False for
    ''' every other redraw.
    ''' </summary>
    Public ヌルノード状態です As Boolean = False

    Private 背景色_選択中 As Color = Color.White
    Private 背景色_一般 As Color = Color.Gainsboro
    Private 文字色_選択中 As Color = Color.Navy
    Private 文字色_一般 As Color = Color.Black

    Private 背景色_ハイライト As Color = Color.YellowGreen

    ''' <summary>
    ''' Used only as the StateImageList, so its image height sets the row height; the width of 1
    ''' keeps the images from taking space.
    ''' </summary>
    Private ImageList1 As New ImageList
    Public Sub セット親父(ByRef 引親父 As 親父クラス)
        参親父 = 引親父

        Me.FontHeight = CInt(参親父.ポプリ設定.画面表示_ノード文字高さ)
    End Sub

    Public Sub 上上上ノード切替(ByRef 引現在ノードID As Integer)

        Dim 対象ノード As ノードクラス
        対象ノード = 参親父.指定ノード(引現在ノードID)
        ' An ID the owner cannot resolve shows a message and leaves the current rows untouched.
        If IsNothing(対象ノード) Then
            MsgBox("ノードリストに不明のノードが指定されました")
            Exit Sub
        End If
        ' The node from 参祖父祖父祖父ノード supplies the listed children and the node from 参祖父祖父ノード is the
        ' highlighted row; the other switch methods follow the same pattern one level lower each.
        Dim 上ノード As ノードクラス = 対象ノード.参祖父祖父祖父ノード(参親父)
        Dim 下ノード As ノードクラス = 対象ノード.参祖父祖父ノード(参親父)

        画面更新(上ノード, 下ノード)
    End Sub
    Public Sub 上上ノード切替(ByRef 引現在ノードID As Integer)

        Dim 対象ノード As ノードクラス
        対象ノード = 参親父.指定ノード(引現在ノードID)
        If IsNothing(対象ノード) Then
            MsgBox("ノードリストに不明のノードが指定されました")
            Exit Sub
        End If
        Dim 上ノード As ノードクラス = 対象ノード.参祖父祖父ノード(参親父)
        Dim 下ノード As ノードクラス = 対象ノード.参祖父ノード(参親父)
        画面更新(上ノード, 下ノード)

    End Sub
    Public Sub 上ノード切替(ByRef 引現在ノードID As Integer)

        Dim 対象ノード As ノードクラス
        対象ノード = 参親父.指定ノード(引現在ノードID)
        If IsNothing(対象ノード) Then
            MsgBox("ノードリストに不明のノードが指定されました")
            Exit Sub
        End If
        Dim 上ノード As ノードクラス = 対象ノード.参祖父ノード(参親父)
        Dim 下ノード As ノードクラス = 対象ノード.参親ノード(参親父)
        画面更新(上ノード, 下ノード)
    End Sub

    ''' <summary>
    ''' Lists the siblings of the target by using its parent as the upper node, with the target
    ''' itself highlighted.
    ''' </summary>
    Public Sub 下ノード切替(ByRef 引現在ノードID As Integer)

        Dim 対象ノード As ノードクラス
        対象ノード = 参親父.指定ノード(引現在ノードID)
        If IsNothing(対象ノード) Then
            MsgBox("ノードリストに不明のノードが指定されました")
            Exit Sub
        End If

        画面更新(対象ノード.参親ノード(参親父), 対象ノード)
    End Sub

    ''' <summary>
    ''' Clears the list itself, so the row it adds is always the first one; the hidden ID cell holds
    ''' 0.
    ''' </summary>
    Public Sub 最上位アイテム追加()
        Items.Clear()

        Dim あいてむ As New ListViewItem
        あいてむ.Text = "■最上位明細"
        あいてむ.SubItems.Add(0)
        あいてむ.BackColor = Color.Gainsboro
        あいてむ.ForeColor = Color.DimGray
        Items.Add(あいてむ)
    End Sub
    Public Sub 画面更新(ByVal 引上ノード As ノードクラス, ByVal 引下ノード As ノードクラス)

        Items.Clear()
        If IsNothing(引上ノード) Then
            最上位アイテム追加()
            ヌルノード状態です = True
        Else
            ヌルノード状態です = False
            Dim 子リスト As List(Of ノードアイテム)

            Select Case 引上ノード.ノードID


                ' Upper IDs -1 and 0 get the top-level row instead of an "up" row.
                Case -1, 0
                    最上位アイテム追加()

                Case Else
                    ' The "up" row stores the upper node's own ID, so clicking it navigates to
                    ' that node.
                    Dim あいてむ As New ListViewItem
                    あいてむ.Text = "▲ 上位へ"
                    あいてむ.SubItems.Add(引上ノード.ノードID.ToString)

                    あいてむ.BackColor = Color.Gainsboro
                    あいてむ.ForeColor = Color.Black
                    Items.Add(あいてむ)
            End Select

            子リスト = 引上ノード.子ノードリスト(True)

            For Each 子ノードの子 As ノードアイテム In 子リスト
                Dim あいてむ As New ListViewItem
                あいてむ.Text = 子ノードの子.タイトル
                あいてむ.SubItems.Add(子ノードの子.ノードID.ToString)

                ' Requires 引下ノード to be non-Nothing whenever 引上ノード is set. For example, children
                ' with IDs 4, 5 and 6 and lower ID 5 give row 5 a white background and navy text,
                ' and the others a gainsboro background and black text.
                If 子ノードの子.ノードID = 引下ノード.ノードID Then

                    あいてむ.BackColor = 背景色_選択中
                    あいてむ.ForeColor = 文字色_選択中
                Else
                    あいてむ.BackColor = 背景色_一般
                    あいてむ.ForeColor = 文字色_一般
                End If

                Items.Add(あいてむ)
            Next

        End If


    End Sub


    Public Sub New()

        Me.View = Windows.Forms.View.Details
        Me.AllowColumnReorder = False
        Me.CheckBoxes = False
        Me.FullRowSelect = True
        Me.Sorting = Windows.Forms.SortOrder.None


        ' The name column is 1000 wide so titles are not cut, and the ID column has width 0 so it
        ' stays hidden while still holding the ID for clicks.
        Me.Columns.Add("名称", 1000, HorizontalAlignment.Left)
        Me.Columns.Add("ID", 0, HorizontalAlignment.Left)

    End Sub

    Public Sub セット行高さ()
        Me.StateImageList = ImageList1
        ImageList1.ImageSize = New Size(1, 参親父.ポプリ設定.画面表示_ノード行高)

    End Sub


    Private Sub _ノードビュー_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        Dim あいてむ As ListViewItem = Me.GetItemAt(e.X, e.Y)

        If IsNothing(あいてむ) Then
            Debug.Print("アイテムがありませんでした")
            Exit Sub

        End If
        ' The ID is kept as text and compared with numbers below through VB's implicit conversion:
        ' "-2" shows the no-child-details message, any other negative value shows the no-details
        ' message, and "7" raises the event with 7.
        Dim 移動先ID As String = あいてむ.SubItems.Item(1).Text

        Debug.Print("■■■ノードビュー　クリック　ノード移動　" & 移動先ID)

        If 移動先ID = -2 Then

            Dim 移動先Str = あいてむ.Text

            MsgBox(移動先Str & "にはまだ子明細が作成されていません。" & vbCrLf & "親明細の画面から開いてください。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If 移動先ID < 0 Then
            '最上位明細と、プレースホルダリストは選択できず子グループが開く

            MsgBox("明細がありません", MsgBoxStyle.Exclamation)
            Debug.Print("子明細がありませんので終了")
            Exit Sub
        End If

        ' The string ID is converted to Integer for the event argument.
        RaiseEvent イベント_ノード切替クリック(移動先ID)

    End Sub
    Public Event イベント_ノード切替クリック(ByVal 引ノードID As Integer)

End Class
