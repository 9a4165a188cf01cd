''' <summary>
''' Shared steps of the tests: the main window started as Program.Main starts it, answers to the
''' program's own dialogs, and keys pressed in the grid.
''' </summary>
Public Module テスト用

    ''' <summary>
    ''' The texts of the dialogs that ダイアログに答える closed, newest last.
    ''' </summary>
    Public 答えたダイアログ As New List(Of String)

    ''' <summary>
    ''' Runs 操作; every modal dialog it opens (message boxes included) is closed with the next
    ''' answer of 答え, the last answer repeating.
    ''' </summary>
    Public Sub ダイアログに答える(操作 As Action, ParamArray 答え As DialogResult())
        Dim 番号 As Integer = 0
        Dim タイマー As New Timer With {.Interval = 50}
        AddHandler タイマー.Tick,
            Sub()
                For Each 画面 As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If 画面.Modal AndAlso 画面.Visible Then
                        Dim 本文 = 画面.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        答えたダイアログ.Add(画面.Text & "|" & If(本文 Is Nothing, "", 本文.GetValue(画面)) & "|" & String.Join("|", 画面.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                        画面.DialogResult = 答え(Math.Min(番号, 答え.Length - 1))
                        番号 += 1
                    End If
                Next
            End Sub
        タイマー.Start()
        Try
            操作()
        Finally
            タイマー.Stop()
            タイマー.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs 開く; when its modal dialog of type T is the only one shown, 操作 runs on it from the
    ''' dialog's own loop and the dialog is closed; every other modal dialog (the confirmations) is
    ''' answered Yes and its text kept in 答えたダイアログ.
    ''' </summary>
    Public Sub ダイアログを操作(Of T As Form)(開く As Action, 操作 As Action(Of T))
        Dim 操作済み As Boolean = False
        Dim タイマー As New Timer With {.Interval = 50}
        AddHandler タイマー.Tick,
            Sub()
                Dim 窓たち = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                For Each 窓 As Form In 窓たち.Where(Function(f) Not TypeOf f Is T)
                    Dim 本文 = 窓.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    答えたダイアログ.Add(If(本文 Is Nothing, 窓.Text, 本文.GetValue(窓)))
                    窓.DialogResult = DialogResult.Yes
                Next
                Dim 相手 As T = 窓たち.OfType(Of T).SingleOrDefault()
                If 窓たち.Count = 1 AndAlso 相手 IsNot Nothing AndAlso Not 操作済み Then
                    操作済み = True
                    相手.BeginInvoke(Sub()
                                       Try
                                           操作(相手)
                                       Finally
                                           If Not 相手.IsDisposed Then 相手.Close()
                                       End Try
                                   End Sub)
                End If
            End Sub
        タイマー.Start()
        Try
            開く()
        Finally
            タイマー.Dispose()
        End Try
        Assert.True(操作済み)
    End Sub

    ''' <summary>
    ''' The main window, started as Program.Main starts it; the first-run checklist is closed.
    ''' Unless 設定を残す, the saved default and behaviour settings of earlier tests are removed
    ''' first, so the window starts as on a new machine.
    ''' </summary>
    Public Function メイン画面を開く(Optional 設定を残す As Boolean = False) As _MForm
        If Not 設定を残す Then
            For Each パス As String In {宣言.パス_ファイル_自動保存ファイルパス_ポプリ設定(), 宣言.パス_ファイルパス_デフォルトアプリ設定(), 宣言.パス_ファイルファイルパス_デフォルト表紙設定()}
                IO.File.Delete(パス)
            Next
        End If
        Dim 画面 As _MForm = Nothing
        ダイアログに答える(
            Sub()
                画面 = New _MForm
                画面.Show()
                For i As Integer = 1 To 5
                    Application.DoEvents()
                Next
            End Sub, DialogResult.OK)
        Return 画面
    End Function

    ''' <summary>
    ''' Closes the main window; an edited estimate is not saved (the save question is answered No).
    ''' </summary>
    Public Sub 閉じる(画面 As _MForm)
        ダイアログに答える(Sub() 画面.Close(), DialogResult.No)
    End Sub

    ''' <summary>
    ''' The estimate the main window holds (its private プラ親父).
    ''' </summary>
    Public Function 親父(画面 As _MForm) As 親父クラス
        Return GetType(_MForm).GetProperty("プラ親父", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(画面)
    End Function

    ''' <summary>
    ''' Types a text into a cell of the grid as the user does: a key, then the cell's new value.
    ''' </summary>
    Public Sub セルに入力(画面 As _MForm, 列 As Integer, 行 As Integer, 文字 As String)
        画面.DGV.CurrentCell = 画面.DGV(列, 行)
        キー(画面, Keys.D1)
        画面.DGV.CurrentCell.Value = 文字
    End Sub

    ''' <summary>
    ''' A detail row (name, quantity, unit price) typed into a sheet of the model.
    ''' </summary>
    Public Sub 行を入力(親父 As 親父クラス, ノード As ノードクラス, 行 As Integer, 名称 As String, 数量 As String, 単価 As String)
        ノード.セルデータ更新_手入力でセル変更(行, 11, 名称, 親父)
        ノード.セルデータ更新_手入力でセル変更(行, 親父._数量列0, 数量, 親父)
        ノード.セルデータ更新_手入力でセル変更(行, 15, 単価, 親父)
    End Sub

    ''' <summary>
    ''' A key pressed in the grid, as the grid's KeyDown handler sees it.
    ''' </summary>
    Public Sub キー(画面 As _MForm, キー As Keys)
        Dim 押す = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        押す.Invoke(画面.DGV, {New KeyEventArgs(キー)})
    End Sub

End Module
