''' <summary>
''' Edits the texts of a list of the behaviour settings (note labels, units), one row per entry
''' from 開始番号 on; the row header is the entry's number. リスト更新 writes them back after OK.
''' </summary>
Public Class 文字列リスト編集フォーム
    Inherits Form

    Private ReadOnly 参リスト As List(Of String)
    Private ReadOnly 開始番号 As Integer

    Friend ReadOnly 表 As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .RowHeadersWidth = 60,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New(ByVal タイトル As String, ByVal 引リスト As List(Of String), ByVal 引開始番号 As Integer)
        参リスト = 引リスト
        開始番号 = 引開始番号
        Text = タイトル
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 420)

        表.Columns.Add("文字", "文字")
        For i As Integer = 開始番号 To 参リスト.Count - 1
            Dim 行 As Integer = 表.Rows.Add(参リスト(i))
            表.Rows(行).HeaderCell.Value = i.ToString
        Next

        Dim 下段 As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
        Dim OKボタン As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(110, 8)}
        Dim キャンセルボタン As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Location = New Point(200, 8)}
        下段.Controls.Add(OKボタン)
        下段.Controls.Add(キャンセルボタン)
        Controls.Add(表)
        Controls.Add(下段)
        CancelButton = キャンセルボタン
    End Sub

    Public Sub リスト更新()
        表.EndEdit()
        For i As Integer = 0 To 表.Rows.Count - 1
            参リスト(開始番号 + i) = If(表.Rows(i).Cells(0).Value, "").ToString
        Next
    End Sub

End Class
