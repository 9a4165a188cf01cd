''' <summary>
''' The user's information: the name and mail address can be edited, the start date and the licence
''' code are shown as they are. OK saves the record with 脳設定保存.
''' </summary>
Public Class ユーザー情報フォーム
    Inherits Form

    ''' <summary>
    ''' Shared with the caller; the dialog copies edits into it only when OK is clicked.
    ''' </summary>
    Private ReadOnly 参脳 As TestClass

    Friend ReadOnly TB使用者 As New TextBox With {.Width = 200}
    Friend ReadOnly TBメルアド As New TextBox With {.Width = 200}

    Public Sub New(ByVal 引脳 As TestClass)
        参脳 = 引脳
        Text = "ライセンスキー・ユーザー情報"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(340, 190)

        ' The two editable boxes are filled from 参脳 here, while the read-only date and code boxes
        ' are built inline in the loop and kept in no field.
        TB使用者.Text = 参脳.使用者
        TBメルアド.Text = 参脳.メルアド
        Dim 上 As Integer = 15
        ' Each row puts its label at x 15, nudged 4 down to line up with the box text, and its
        ' control at x 120, then moves down 30. After four rows 上 is 135, so the buttons sit at y
        ' 145.
        For Each 行 As KeyValuePair(Of String, Control) In {
                New KeyValuePair(Of String, Control)("使用者", TB使用者),
                New KeyValuePair(Of String, Control)("メールアドレス", TBメルアド),
                New KeyValuePair(Of String, Control)("使用開始日", New TextBox With {.Width = 200, .ReadOnly = True, .Text = 参脳.使用開始日.ToString("yyyy/MM/dd")}),
                New KeyValuePair(Of String, Control)("ライセンスコード", New TextBox With {.Width = 200, .ReadOnly = True, .Text = 参脳.CODE.ToString})}
            Controls.Add(New Label With {.Text = 行.Key, .Location = New Point(15, 上 + 4), .AutoSize = True})
            行.Value.Location = New Point(120, 上)
            Controls.Add(行.Value)
            上 += 30
        Next

        Dim OKボタン As New Button With {.Text = "OK", .Location = New Point(150, 上 + 10)}
        ' Cancel closes through its DialogResult and leaves 参脳 untouched. OK has no DialogResult,
        ' so only the handler closes the dialog.
        Dim キャンセルボタン As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Location = New Point(240, 上 + 10)}
        AddHandler OKボタン.Click, AddressOf OKボタン_Click
        Controls.Add(OKボタン)
        Controls.Add(キャンセルボタン)
        AcceptButton = OKボタン
        CancelButton = キャンセルボタン
    End Sub

    ''' <summary>
    ''' The text is copied before 脳設定保存 so the save writes the new values, and DialogResult is set
    ''' last to close the dialog.
    ''' </summary>
    Private Sub OKボタン_Click(sender As Object, e As EventArgs)
        参脳.使用者 = TB使用者.Text
        参脳.メルアド = TBメルアド.Text
        参脳.脳設定保存()
        DialogResult = DialogResult.OK
    End Sub

End Class
