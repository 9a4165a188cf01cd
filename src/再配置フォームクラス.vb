''' <summary>
''' A dialog that edits the layout rearrangement spacing options and a sort flag held on a shared
''' 親父クラス instance, and can then start the rearrangement. The constructor keeps the owner reference
''' and calls 画面更新, which copies each stored 0/1 value into a pair of radio buttons. レイアウト設定更新
''' copies the radio and checkbox states back to the settings. Button1 only saves, Button2 saves,
''' runs 再配置実行 with the chosen scope and closes, and Button3 closes without saving.
''' </summary>
Public Class 再配置フォームクラス
    Private 参親父 As 親父クラス

    ''' <summary>
    ''' Assigning 参親父 must come after InitializeComponent and before 画面更新, because 画面更新 sets
    ''' controls the designer creates and reads the settings through this reference.
    ''' </summary>
    Public Sub New(ByRef 引親父 As 親父クラス)

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        参親父 = 引親父

        画面更新()


    End Sub

    ''' <summary>
    ''' Each option is a pair of radio buttons. A stored value of 1 checks the "1" button, and any
    ''' other value, such as 0 or 2, checks the "0" button.
    ''' </summary>
    Public Sub 画面更新()
        Rタイトル前余白0.Checked = False
        Rタイトル前余白1.Checked = False
        Rタイトル後余白0.Checked = False
        Rタイトル後余白1.Checked = False
        R下端余白0.Checked = False
        R下端余白1.Checked = False
        R合計後余白0.Checked = False
        R合計後余白1.Checked = False
        R合計前余白0.Checked = False
        R合計前余白1.Checked = False
        R上端余白0.Checked = False
        R上端余白1.Checked = False

        If 参親父.アプリ設定.レイアウト再配置_タイトル前余白 = 1 Then
            Rタイトル前余白1.Checked = True
        Else
            Rタイトル前余白0.Checked = True
        End If

        If 参親父.アプリ設定.レイアウト再配置_タイトル後余白 = 1 Then
            Rタイトル後余白1.Checked = True
        Else
            Rタイトル後余白0.Checked = True
        End If

        If 参親父.アプリ設定.レイアウト再配置_頁上余白 = 1 Then
            R上端余白1.Checked = True
        Else
            R上端余白0.Checked = True
        End If

        If 参親父.アプリ設定.レイアウト再配置_頁下余白 = 1 Then
            R下端余白1.Checked = True
        Else
            R下端余白0.Checked = True
        End If

        If 参親父.アプリ設定.レイアウト再配置_合計後余白 = 1 Then
            R合計後余白1.Checked = True
        Else
            R合計後余白0.Checked = True
        End If

        If 参親父.アプリ設定.レイアウト再配置_合計前余白 = 1 Then
            R合計前余白1.Checked = True
        Else
            R合計前余白0.Checked = True
        End If

        If 参親父.アプリ設定.レイアウト再配置_小計後余白 = 1 Then
            R小計後余白1.Checked = True
        Else
            R小計後余白0.Checked = True
        End If

        Ch最上位並べ替えない.Checked = 参親父.ポプリ設定.動作設定_最上位は並べ替えない

    End Sub
    ''' <summary>
    ''' This is the inverse of 画面更新. Each setting becomes 1 when its "1" button is checked and 0
    ''' otherwise, so a value of 2 loaded earlier is saved back as 0.
    ''' </summary>
    Public Sub レイアウト設定更新()

        If R小計後余白1.Checked = True Then
            参親父.アプリ設定.レイアウト再配置_小計後余白 = 1
        Else
            参親父.アプリ設定.レイアウト再配置_小計後余白 = 0
        End If
        If Rタイトル前余白1.Checked = True Then
            参親父.アプリ設定.レイアウト再配置_タイトル前余白 = 1
        Else
            参親父.アプリ設定.レイアウト再配置_タイトル前余白 = 0
        End If
        If Rタイトル後余白1.Checked = True Then
            参親父.アプリ設定.レイアウト再配置_タイトル後余白 = 1
        Else
            参親父.アプリ設定.レイアウト再配置_タイトル後余白 = 0
        End If
        If R上端余白1.Checked = True Then
            参親父.アプリ設定.レイアウト再配置_頁上余白 = 1
        Else
            参親父.アプリ設定.レイアウト再配置_頁上余白 = 0
        End If
        If R下端余白1.Checked = True Then
            参親父.アプリ設定.レイアウト再配置_頁下余白 = 1
        Else
            参親父.アプリ設定.レイアウト再配置_頁下余白 = 0
        End If
        If R合計後余白1.Checked = True Then
            参親父.アプリ設定.レイアウト再配置_合計後余白 = 1
        Else
            参親父.アプリ設定.レイアウト再配置_合計後余白 = 0
        End If
        If R合計前余白1.Checked = True Then
            参親父.アプリ設定.レイアウト再配置_合計前余白 = 1
        Else
            参親父.アプリ設定.レイアウト再配置_合計前余白 = 0
        End If

        参親父.ポプリ設定.動作設定_最上位は並べ替えない = Ch最上位並べ替えない.Checked

    End Sub

    ''' <summary>
    ''' This only saves the settings and does not run the rearrangement.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        レイアウト設定更新()

        MsgBox("基本設定を変更しました" + vbCrLf + "並べ替えボタンから並べ替えてください")

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim 範囲 As 処理範囲

        ' The first checked range radio wins. If none is checked, 範囲 keeps the enum's default
        ' value.
        Select Case True
            Case R範囲1.Checked = True
                範囲 = 処理範囲.最上位以下全て
            Case R範囲2.Checked = True
                範囲 = 処理範囲.現在明細以下
            Case R範囲3.Checked = True
                範囲 = 処理範囲.現在明細のみ
        End Select

        レイアウト設定更新()

        ' The settings are written before this call so the rearrangement uses the values shown in
        ' the dialog.
        Call 参親父.再配置実行(範囲)

        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' This closes without calling レイアウト設定更新, so edits made in the dialog are discarded and the
    ''' settings keep their earlier values.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
        Me.Dispose()
    End Sub


End Class
