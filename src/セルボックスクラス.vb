''' <summary>
''' A popup form that edits a cell's text in two text boxes, an upper and a lower one, which are
''' joined into one two-line string. The constructor places and sizes the form. For a one-line cell
''' it disables the upper box and puts the whole text in the lower box. While shown, the form holds
''' mouse capture; losing it with the pointer outside commits the joined text and closes the form.
''' Key handlers close the form after setting 結果文字列 and at most one movement flag, which the caller
''' reads after closing, and 変更されました compares the result with the original.
''' </summary>
Public Class セルボックスクラス
    ''' <summary>
    ''' Kept so the Shown handler can apply the size again.
    ''' </summary>
    Private サイズ As Size
    ''' <summary>
    ''' Set to the original text on Escape, Tab, Up and Down, and to 合成文字列 on plain Enter or a click
    ''' outside.
    ''' </summary>
    Public 結果文字列 As String = ""
    Public 元の文字列 As String = ""
    Public 範囲外クリックで移動 As Boolean = False
    Private 一行です As Boolean

    ''' <summary>
    ''' Tab and plain Enter set this flag, Up in the upper box sets the upper-cell flag, and Down in
    ''' the lower box sets the lower-cell flag.
    ''' </summary>
    Public 次のセルに移動せよ As Boolean = False
    Public 上のセルに移動せよ As Boolean = False
    Public 下のセルに移動せよ As Boolean = False

    Private Sub セルボックスクラス_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Size = サイズ
        TB下.Focus()
        TB下.SelectionStart = TB下.Text.Length
        ' Capturing the mouse lets a click outside the form end capture and reach the
        ' MouseCaptureChanged handler.
        Me.Capture = True

        テキストサイズにあわす(TB上)
        テキストサイズにあわす(TB下)
    End Sub
    Private Sub セルボックスクラス_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseCaptureChanged


        If Me.Capture = True Then
            Exit Sub
        End If


        ' If the pointer is still inside the client area, the form stays open but no longer holds
        ' capture.
        If 座標クラス.判定_現在のマウス位置は指定コントロール内に含まれる_クライアント領域(Me) = False Then
            範囲外クリックで移動 = True

            結果文字列 = Me.合成文字列
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Has a side effect: it strips every line break from both boxes by writing back into them,
    ''' which also triggers the width fitting. For example, "" and "abc" give "abc"; "ab" and ""
    ''' give "ab", CRLF and a full-width space; "ab" and "cd" give "ab", CRLF, "cd".
    ''' </summary>
    Public ReadOnly Property 合成文字列() As String
        Get
            TB下.Text = TB下.Text.Replace(vbCrLf, "")
            TB下.Text = TB下.Text.Replace(vbCr, "")
            TB下.Text = TB下.Text.Replace(vbLf, "")

            TB上.Text = TB上.Text.Replace(vbCrLf, "")
            TB上.Text = TB上.Text.Replace(vbCr, "")
            TB上.Text = TB上.Text.Replace(vbLf, "")

            If TB上.Text = "" Then
                Return TB下.Text
            ElseIf TB上.Text <> "" And TB下.Text = "" Then
                Return TB上.Text & vbCrLf & "　"
            Else
                Return TB上.Text & vbCrLf & TB下.Text
            End If

        End Get


    End Property
    Public Sub New(ByVal 文字列 As String,
                   ByVal 画面位置 As Point,
                   ByVal サイズ As Size,
                   ByVal 一行です As Boolean,
                   ByVal 文字サイズ As Single)

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.Location = 画面位置

        Me.サイズ = サイズ
        Me.Size = サイズ
        ' The upper box takes half the form height.
        TB上.Height = CInt(Me.Height / 2)
        Me.一行です = 一行です
        Me.元の文字列 = 文字列

        TB上.Font = New Font(TB上.Font.FontFamily, 文字サイズ)
        TB下.Font = New Font(TB上.Font.FontFamily, 文字サイズ)


        ' One-line mode right-aligns the lower box, turns the IME off and puts the whole string
        ' there.
        If Me.一行です Then
            TB上.Enabled = False
            TB下.TextAlign = HorizontalAlignment.Right
            TB下.ImeMode = Windows.Forms.ImeMode.Off
            TB下.Text = 文字列
        Else
            標準.セット上下文字列(文字列, TB上.Text, TB下.Text)
        End If


    End Sub


    ''' <summary>
    ''' Stays False after Escape, Tab, Up or Down, because those keys copy the original into the
    ''' result.
    ''' </summary>
    Public ReadOnly Property 変更されました() As Boolean
        Get
            If Me.結果文字列 <> Me.元の文字列 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Private Sub TB上_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB上.KeyDown

        Select Case e.KeyCode
            Case Windows.Forms.Keys.Up
                e.SuppressKeyPress = True

                Me.上のセルに移動せよ = True
                Me.結果文字列 = Me.元の文字列
                Me.Close()

            Case Windows.Forms.Keys.Down
                e.SuppressKeyPress = True
                ' Moves the caret to the same position in the lower box, clamped to its length; a
                ' caret at 5 with a 3-character lower text lands at 3.
                Dim p As Integer = TB上.SelectionStart
                TB下.Select()

                If TB下.Text.Length > p Then
                    TB下.SelectionStart = p
                Else
                    TB下.SelectionStart = TB下.Text.Length
                End If

            Case Windows.Forms.Keys.Escape
                e.SuppressKeyPress = True

                Me.結果文字列 = Me.元の文字列
                Me.Close()

            Case Windows.Forms.Keys.Tab
                e.SuppressKeyPress = True

                Me.次のセルに移動せよ = True
                Me.結果文字列 = Me.元の文字列
                Me.Close()

            Case Windows.Forms.Keys.Enter, Windows.Forms.Keys.Return
                If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
                    ' Ctrl, Alt or Shift with Enter splits the text inside the cell; plain Enter
                    ' commits the joined text and asks for the next cell.
                    If e.Control Then

                        e.SuppressKeyPress = True

                        キーダウン_上でセル内改行()

                    ElseIf e.Alt Then
                        e.SuppressKeyPress = True

                        キーダウン_上でセル内改行()

                    ElseIf e.Shift Then
                        e.SuppressKeyPress = True

                        キーダウン_上でセル内改行()

                    Else
                        e.SuppressKeyPress = True


                        Me.次のセルに移動せよ = True
                        Me.結果文字列 = Me.合成文字列
                        Me.Close()
                    End If
                End If


        End Select

    End Sub

    Private Sub TB下_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB下.KeyDown

        Select Case e.KeyCode
            Case Windows.Forms.Keys.Up
                e.SuppressKeyPress = True
                Dim p As Integer = TB下.SelectionStart
                TB上.Select()

                If TB上.Text.Length > p Then
                    TB上.SelectionStart = p
                Else
                    TB上.SelectionStart = TB上.Text.Length
                End If

            Case Windows.Forms.Keys.Down
                e.SuppressKeyPress = True

                Me.下のセルに移動せよ = True
                Me.結果文字列 = Me.元の文字列
                Me.Close()

            Case Windows.Forms.Keys.Escape
                e.SuppressKeyPress = True

                Me.結果文字列 = Me.元の文字列
                Me.Close()

            Case Windows.Forms.Keys.Tab
                e.SuppressKeyPress = True

                Me.次のセルに移動せよ = True
                Me.結果文字列 = Me.元の文字列
                Me.Close()

            Case Windows.Forms.Keys.Enter, Windows.Forms.Keys.Return
                If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
                    If e.Control Then

                        e.SuppressKeyPress = True

                        キーダウン_セル内改行()

                    ElseIf e.Alt Then
                        e.SuppressKeyPress = True

                        キーダウン_セル内改行()

                    ElseIf e.Shift Then
                        e.SuppressKeyPress = True

                        キーダウン_セル内改行()

                    Else
                        e.SuppressKeyPress = True


                        Me.次のセルに移動せよ = True
                        Me.結果文字列 = Me.合成文字列
                        Me.Close()
                    End If
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Splits only when the lower box is empty or holds a single half- or full-width space. The
    ''' part before the caret p stays in the upper box and the rest goes to the lower box.
    ''' </summary>
    Public Sub キーダウン_上でセル内改行()

        If TB下.Text = "" Or TB下.Text = "　" Or TB下.Text = " " Then

            Dim p As Integer = TB上.SelectionStart
            Dim 全部の文字列 As String = TB上.Text

            If 全部の文字列 = "" Then
                Exit Sub
            End If

            Dim 左側 As String = 文字列取得左から(全部の文字列, p, False)
            Dim 右側 As String = ""

            ' The right part is fetched only when p + 1 is below the length, so a caret at 4 in a
            ' 5-character text leaves the lower box empty.
            If p + 1 < 全部の文字列.Length Then
                右側 = 文字列取得_左から何文字以降全部(全部の文字列, p + 1, False)

            End If

            TB上.Text = 左側
            TB下.Text = 右側


            ' Puts the caret at the start of the lower box, which is where the user continues
            ' typing.
            TB下.SelectionStart = 0
        End If


    End Sub

    ''' <summary>
    ''' Splits the lower box at its caret, sending the text before the caret to the upper box and
    ''' the rest back to the lower box; the rule on p + 1 is the same as in キーダウン_上でセル内改行.
    ''' </summary>
    Public Sub キーダウン_セル内改行()

        ' Splits only when the upper box is empty and the cell takes two lines.
        If TB上.Text = "" AndAlso Not Me.一行です Then

            Dim p As Integer = TB下.SelectionStart
            Dim 全部の文字列 As String = TB下.Text

            If 全部の文字列 = "" Then
                Exit Sub
            End If

            Dim 左側 As String = 文字列取得左から(全部の文字列, p, False)
            Dim 右側 As String = ""

            If p + 1 < 全部の文字列.Length Then
                右側 = 文字列取得_左から何文字以降全部(全部の文字列, p + 1, False)

            End If

            TB上.Text = 左側
            TB下.Text = 右側


            TB下.SelectionStart = 0
        End If

    End Sub

    ''' <summary>
    ''' Handles both boxes, so the form is refitted whenever either text changes.
    ''' </summary>
    Private Sub TB下_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB下.TextChanged, TB上.TextChanged
        Dim 自身 As Windows.Forms.TextBox = CType(sender, Windows.Forms.TextBox)

        テキストサイズにあわす(自身)
    End Sub

    ''' <summary>
    ''' Only widens the form and never shrinks it. The text is measured with the shared measuring
    ''' image and StringFormat within a 1000-wide layout, and 10 is added as margin; a 320-wide text
    ''' in a 300-wide form makes it 330.
    ''' </summary>
    Public Sub テキストサイズにあわす(ByVal ラベル As Windows.Forms.TextBox)

        ' Only the Graphics object made here is disposed after measuring; the shared image it
        ' draws on is left alone.
        Dim 計測用図 As Graphics = Graphics.FromImage(共有メモリ.計測用図)
        Dim 計測用font As Font = ラベル.Font

        Dim 計測用sf As StringFormat = 共有メモリ.計測用sf

        Dim 計測文字サイズ As SizeF = 計測用図.MeasureString(ラベル.Text, 計測用font, 1000, 計測用sf)
        計測用図.Dispose()


        If 計測文字サイズ.Width > Me.Width Then
            Me.Width = 計測文字サイズ.Width + 10
        End If

    End Sub

End Class
