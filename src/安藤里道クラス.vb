''' <summary>
''' Keeps a capped history of node snapshots for stepping back and forward. ログ追加 records a deep copy
''' at the front of 安藤リスト and empties 里道リスト. 安藤実行 and 里道実行 pass a stored snapshot to 参大親分.安藤里道実行 and
''' move the front entry between the two lists. Newest entries sit at index 0 in both lists.
''' </summary>
Public Class 安藤里道クラス

    Public 安藤リスト As List(Of 安藤里道構造体)
    Public 里道リスト As List(Of 安藤里道構造体)
    Public 今文字 As String = ""
    Dim 参大親分 As 親父クラス
    ''' <summary>
    ''' Cap on each list: adding a 31st entry drops the oldest one, at the end.
    ''' </summary>
    Private ログ保管数 As Integer = 30

    Sub New(ByRef 引親分 As 親父クラス)
        参大親分 = 引親分
        初期化()
    End Sub

    Sub 初期化()
        安藤リスト = New List(Of 安藤里道構造体)
        里道リスト = New List(Of 安藤里道構造体)
        今文字 = ""
    End Sub

    Sub 安藤リスト追加(ByVal 引安藤 As 安藤里道構造体)
        Dim 安藤 As 安藤里道構造体 = 拡張.深コピ(Of 安藤里道構造体)(引安藤)
        安藤リスト.Insert(0, 安藤)
        If 安藤リスト.Count > ログ保管数 Then 安藤リスト.RemoveAt(安藤リスト.Count - 1)
    End Sub

    Sub 里道リスト追加(ByVal 引安藤 As 安藤里道構造体)
        Dim 安藤 As 安藤里道構造体 = 拡張.深コピ(Of 安藤里道構造体)(引安藤)
        里道リスト.Insert(0, 安藤)
        If 里道リスト.Count > ログ保管数 Then 里道リスト.RemoveAt(里道リスト.Count - 1)
    End Sub

    Sub ログ追加(ByVal 引ノード As ノードクラス, ByVal 引説明文 As String)
        Dim 記録 As ノードクラス = 拡張.深コピ(Of ノードクラス)(引ノード)
        ' The stored description has the time appended, while 今文字 keeps the bare text.
        Dim 安藤里道 As 安藤里道構造体 = New 安藤里道構造体(記録, 引説明文 & 標準.今の時間_数値短())
        今文字 = 引説明文
        安藤リスト追加(安藤里道)
        ' A new record discards every entry that 里道実行 could reapply.
        If 里道リスト.Count <> 0 Then 里道リスト = New List(Of 安藤里道構造体)
    End Sub


    Sub 安藤実行()
        ' Index 0 is the current state, so restoring needs at least two entries and uses index 1.
        If 安藤リスト.Count > 1 Then
            参大親分.安藤里道実行(安藤リスト(1))
            今文字 = "「" & 安藤リスト(0).説明文 & "」の取り消し"
            里道リスト追加(安藤リスト(0))
            安藤リスト.RemoveAt(0)
        End If
    End Sub

    Sub 里道実行()
        If 里道リスト.Count <> 0 Then
            参大親分.安藤里道実行(里道リスト(0))
            今文字 = "「" & 里道リスト(0).説明文 & "」のやり直し"
            安藤リスト追加(里道リスト(0))
            里道リスト.RemoveAt(0)
        End If
    End Sub

    Public ReadOnly Property 文字列リスト As String
        Get
            Dim 返 As String = "■安藤■" & 安藤リスト.Count & "■里道■" & 里道リスト.Count
            返 += vbCrLf & "安藤リスト"
            For Each 安 In 安藤リスト
                返 += vbCrLf & 安.説明文
            Next
            返 += vbCrLf & "里道リスト"
            For Each 里 In 里道リスト
                返 += vbCrLf & 里.説明文
            Next
            Return 返
        End Get
    End Property

End Class

<Serializable()>
Public Class 安藤里道構造体

    Public ノード As ノードクラス
    Public 説明文 As String

    Sub New(ByVal 引ノード As ノードクラス, ByVal 引説明文 As String)
        ノード = 引ノード
        説明文 = 引説明文
    End Sub

End Class
