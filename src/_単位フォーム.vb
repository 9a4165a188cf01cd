''' <summary>
''' The unit picker: lists the unit master. A click (or Enter) on a unit raises イベント_単位選択
''' with it and closes the picker; Escape closes it without a choice.
''' </summary>
Public Class _単位フォーム
    Inherits Form

    Public Event イベント_単位選択(ByVal 単位 As String)

    Friend WithEvents 単位リスト As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False, .MultiColumn = True,
        .DrawMode = DrawMode.OwnerDrawFixed, .BorderStyle = BorderStyle.None}

    Public Sub New()
        Text = "単位"
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        Controls.Add(単位リスト)
    End Sub

    ''' <summary>
    ''' Shows the units of 単位マスター (its empty places left out) at 位置, in cells of 行高 by 列幅
    ''' laid out in about as many columns as rows, and waits for a choice.
    ''' </summary>
    Public Sub 単位を選ぶ(ByVal 所有者 As Form, ByVal 単位マスター As List(Of String), ByVal 位置 As Point, ByVal 行高 As Integer, ByVal 列幅 As Integer)
        単位リスト.Items.Clear()
        For Each 単位 As String In 単位マスター
            If 単位 <> "" Then 単位リスト.Items.Add(単位)
        Next
        単位リスト.ItemHeight = 行高
        単位リスト.ColumnWidth = 列幅
        Dim 列数 As Integer = Math.Max(1, CInt(Math.Ceiling(Math.Sqrt(単位リスト.Items.Count))))
        ClientSize = New Size(列数 * 列幅, Math.Max(1, CInt(Math.Ceiling(単位リスト.Items.Count / 列数))) * 行高)
        Location = 位置
        ShowDialog(所有者)
    End Sub

    Private Sub 単位リスト_Click(sender As Object, e As EventArgs) Handles 単位リスト.Click
        If 単位リスト.SelectedIndex < 0 Then Exit Sub
        RaiseEvent イベント_単位選択(CStr(単位リスト.SelectedItem))
        Close()
    End Sub

    Private Sub 単位リスト_DrawItem(sender As Object, e As DrawItemEventArgs) Handles 単位リスト.DrawItem
        e.DrawBackground()
        If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, CStr(単位リスト.Items(e.Index)), e.Font, e.Bounds, e.ForeColor,
            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        e.DrawFocusRectangle()
    End Sub

    Private Sub 単位リスト_KeyDown(sender As Object, e As KeyEventArgs) Handles 単位リスト.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                単位リスト_Click(sender, e)
            Case Keys.Escape
                Close()
        End Select
    End Sub
End Class
