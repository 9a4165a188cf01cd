''' <summary>
''' 帳票ノード管理のクラス
''' </summary>
''' <remarks></remarks>
<Serializable> _
Public Class ノードクラス

    '*************** シリアライズ対象 データ ***************
    Public 行要素リスト As List(Of 行要素クラス)
    ''' <summary>
    ''' Starts at -1 until the constructor assigns it; search results, node lists and child links
    ''' all report nodes by this value.
    ''' </summary>
    Public ノードID As Integer = -1
    ''' <summary>
    ''' A value of -1 marks a top node: タイトル行の文字を上位ノードにコピー, 階層ゼロから and 上位まで合計値の更新 stop there.
    ''' タイトル記号_上位から累積 instead treats only values above zero as having a parent.
    ''' </summary>
    Public 親ノードID As Integer = -1
    ''' <summary>
    ''' Row ID counter: each new row takes the current value and the counter then goes up by one. It
    ''' is only increased here and never lowered when rows are removed, so row IDs handed out by
    ''' this node do not repeat.
    ''' </summary>
    Public 累計行要素ID As Integer = 0

    ''' <summary>
    ''' Read by セット以下ノードリスト while printing to decide whether this node and its subtree are listed,
    ''' and by the row label and colour properties through the rows that point here.
    ''' </summary>
    Public 子明細出力設定 As 宣言.子明細出力設定 = 宣言.子明細出力設定.通常明細
    '**************************************************


    '/*************** シリアライズ対象外データ ***************
    <NonSerialized()> Public 行グループリスト As List(Of List(Of Integer))
    ''' <summary>
    ''' Not serialized, so it is reset to False by 初期化ノンシリアライズ after every load.
    ''' </summary>
    <NonSerialized()> Public プラ_開かれました As Boolean 'ツリー表示の階層構造で使用
    <NonSerialized()> Public プラ_合計更新済み As Boolean
    ''' <summary>
    ''' Backing stores for the default indexer _再計算後合計: set 0 goes to the first field and set 1 to
    ''' the second; no other set numbers are stored.
    ''' </summary>
    <NonSerialized()> Public プラ_再計算後合計0 As Long
    <NonSerialized()> Public プラ_再計算後合計1 As Long

    ''' <summary>
    ''' Starts True whenever non-serialized state is reset. 要否チェック clears it on every node it
    ''' reaches through parent and cost rows, so nodes not reached from the starting node keep True.
    ''' </summary>
    <NonSerialized()> Public プラ_削除する As Boolean
    '*************************************************


    '###################################################################################
    '###################################################################################
    '###################################################################################
    '##########################    シリアライズ関連_ここから   ############################
    '----------------      復元時の非シリアライズ変数初期化 _ここから    ----------------
    <System.Runtime.Serialization.OnDeserializing()> _
    Friend Sub OnDeserializingMethod(ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Deserialization does not run the constructor and leaves NonSerialized fields at their
        ' defaults, so 行グループリスト would be Nothing. Resetting here, before the stored fields are
        ' filled, gives a loaded node the same runtime state as a new one.
        Me.初期化ノンシリアライズ() ' 復元時の初期化処理を追加
    End Sub
    ''' <summary>
    ''' Shared by the constructor and the deserialization hook, so any new NonSerialized field must
    ''' also be reset here or it will differ between new and loaded nodes.
    ''' </summary>
    Public Sub 初期化ノンシリアライズ()
        行グループリスト = New List(Of List(Of Integer))
        プラ_開かれました = False 'ツリー表示の階層構造で使用
        プラ_合計更新済み = False
        プラ_再計算後合計0 = 0
        プラ_再計算後合計1 = 0

        プラ_削除する = True
    End Sub
    '----------------      復元時の非シリアライズ変数初期化 _ここまで    ----------------
    '*****************************************************************************************
    '------------------------------------ 互換性対応 _ここから ------------------------------------

    '------------------------------------ 互換性対応 _ここまで ------------------------------------
    '*****************************************************************************************
    '##########################    シリアライズ関連_ここまで   ############################
    '###################################################################################
    '###################################################################################
    '###################################################################################


    Public Sub New(ByVal 引ノードID As Integer, ByVal 引親ノードID As Integer, ByRef 引親父 As 親父クラス)
        ' IDs are assigned before any row is added; the rows themselves take their IDs from
        ' 累計行要素ID, which starts at 0.
        Me.親ノードID = 引親ノードID
        Me.ノードID = 引ノードID
        Me.行要素リスト = New List(Of 行要素クラス)
        ' Must run before rows are added so 行グループリスト exists and the runtime flags start from known
        ' values.
        Me.初期化ノンシリアライズ()

        ' With a pre-title margin of 1, the blank row gets row ID 0 at index 0 and the title gets
        ' ID 1 at index 1. Otherwise the title is the only row, with ID 0. Other margin values add
        ' no blank row here.
        If 引親父.アプリ設定.レイアウト再配置_タイトル前余白 = 1 Then
            Me.新しい行要素追加_最後尾_ID付与_リストadd(宣言.行属性.B空白行)
        End If
        Me.新しい行要素追加_最後尾_ID付与_リストadd(宣言.行属性.Cタイトル行)

    End Sub
    ''' <summary>
    ''' Forwards to each row in list order and does nothing else; the node's own totals are not
    ''' refreshed here.
    ''' </summary>
    Public Sub 掛け率処理_イベント無し(ByVal 引親父 As 親父クラス)
        For index = 0 To Me.行要素リストcount - 1
            Dim 仮行要素 = Me.行要素リスト(index)
            仮行要素.掛け率処理_イベント無し(引親父)
        Next
    End Sub
    ''' <summary>
    ''' Same forwarding as 掛け率処理_イベント無し, passing the direction to every row.
    ''' </summary>
    Public Sub 値交換_イベント無し(ByVal 方向 As 宣言.掛率処理方向, ByVal 引親父 As 親父クラス)
        For index = 0 To Me.行要素リストcount - 1
            Dim 仮行要素 = Me.行要素リスト(index)
            仮行要素.値交換_イベント無し(方向, 引親父)
        Next
    End Sub

    '----------------------------------------------------------------------------
    Public Function 全文字列() As String
        ' Concatenates symbol, name, spec and both remarks of every row, each row led by two
        ' full-width spaces. 検索結果リスト uses the result only as a quick check on the whole node
        ' before testing rows one by one.
        Dim strBuf As String = ""

        For index = 0 To Me.行要素リストcount - 1
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)
            With 行要素
                strBuf = strBuf & "　　" & ._記号 & " " & ._名称 & " " & ._仕様 & " " & ._備考(0) & " " & ._備考(1)
            End With
        Next

        Return strBuf
    End Function
    '----------------------------------------------------------------------------
    Public Function 全文字列数値(ByVal 引親父 As 親父クラス) As String
        ' Numeric counterpart of 全文字列, used when the search term is a number.
        Dim strBuf As String = ""

        For index = 0 To Me.行要素リストcount - 1
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)

            ' Normal and cost rows add quantity, unit price and amount for both sets. Title, blank
            ' and text rows add nothing. Every other row type, such as subtotals, totals and
            ' parent rows, adds only its two amounts.
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.E通常行, 宣言.行属性.H代価行
                    With 行要素
                        strBuf = strBuf & "　　" & ._数量_表示用(0, 引親父) & "　" & ._数量_表示用(1, 引親父) & "　" & ._単価_表示用(0, 引親父) & "　" & ._単価_表示用(1, 引親父) & "　" & Me._セル金額_表示用(0, index, 引親父) & "　" & Me._セル金額_表示用(1, index, 引親父) & "　"
                    End With
                Case 宣言.行属性.Cタイトル行, 宣言.行属性.B空白行, 宣言.行属性.D文字行

                Case Else
                    strBuf = strBuf & "　　" & Me._セル金額_表示用(0, index, 引親父) & "　" & Me._セル金額_表示用(1, index, 引親父) & "　"
            End Select

        Next
        ' Removing thousands separators and narrowing full-width characters lets a typed number
        ' such as 1234 match a displayed "1,234"; full-width spaces also become half-width here.
        strBuf = strBuf.Replace(",", "")
        strBuf = StrConv(strBuf, VbStrConv.Narrow)
        Return strBuf
    End Function
    '----------------------------------------------------------------------------
    Public Function 検索結果リスト(ByVal 検索1 As String, ByVal 検索2 As String, ByVal 検索3 As String, ByVal 絞込1 As String, ByVal 絞込2 As String, ByRef 引親父 As 親父クラス, ByVal 数値です As Boolean) As List(Of 検索結果要素クラス)
        検索結果リスト = New List(Of 検索結果要素クラス)
        Dim 行文字列 As String
        Dim 判定 As Boolean

        ' The whole-node text is tested first; when 検索1 is absent from the node, the empty list is
        ' returned without building per-row strings.
        If 数値です Then
            行文字列 = 全文字列数値(引親父)
            判定 = 標準.判定_指定文字列を含む2018_数値用トリムなし(行文字列, 検索1)
        Else
            行文字列 = 全文字列()
            判定 = 標準.判定_指定文字列を含む2018(行文字列, 検索1)
        End If

        If 判定 = False Then
            Return 検索結果リスト
        End If

        ' Line breaks are removed so the title fits on one line in each result's 明細名.
        Dim タイトル名称 As String = Me._タイトル名称
        タイトル名称 = タイトル名称.Replace(vbNewLine, "")
        タイトル名称 = タイトル名称.Replace(vbLf, "")

        Dim 最大行idx = Me.最大行idx
        For index = 0 To 最大行idx
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)

            ' In numeric mode each qualifying row is rebuilt and normalized the same way as
            ' 全文字列数値, but with set 0's quantity, price and amount grouped before set 1's. Title,
            ' blank and text rows are skipped outright.
            If 数値です Then
                Select Case 行要素.パブ行属性
                    Case 宣言.行属性.E通常行, 宣言.行属性.H代価行
                        行文字列 = "　　" & 行要素._数量_表示用(0, 引親父) & "　 " & 行要素._単価_表示用(0, 引親父) & _
                        "　 " & Me._セル金額_表示用(0, index, 引親父) & _
                        "　 " & 行要素._数量_表示用(1, 引親父) & "　 " & 行要素._単価_表示用(1, 引親父) & _
                        "　 " & Me._セル金額_表示用(1, index, 引親父) & ""
                    Case 宣言.行属性.Cタイトル行, 宣言.行属性.B空白行, 宣言.行属性.D文字行
                        Continue For
                    Case Else
                        行文字列 = "　　" & Me._セル金額_表示用(0, index, 引親父) & " 　　　" & Me._セル金額_表示用(1, index, 引親父)
                End Select
                行文字列 = 行文字列.Replace(",", "")
                行文字列 = StrConv(行文字列, VbStrConv.Narrow)
                判定 = 標準.判定_指定文字列を含む2018_数値用トリムなし(行文字列, 検索1)
            Else
                行文字列 = 行要素._記号 & "　　" & 行要素._名称 & "　　" & 行要素._仕様 & "　　" & 行要素._備考(0) & "　　" & 行要素._備考(1)
                判定 = 標準.判定_指定文字列を含む2018(行文字列, 検索1)
            End If

            If 判定 Then
                ' The extra terms and exclusion terms apply only to text searches; a numeric
                ' search filters on 検索1 alone.
                If 数値です = False Then
                    If Me.絞込結果(行文字列, 検索2, 検索3, 絞込1, 絞込2, 引親父) = False Then
                        Continue For
                    End If
                End If


                Dim res As New 検索結果要素クラス
                ' 明細名 reads "記号.名称" when the title has a symbol and just the name otherwise.
                If Me._タイトル記号 <> "" Then
                    res.明細名 = Me._タイトル記号 & "." & タイトル名称
                Else
                    res.明細名 = タイトル名称
                End If
                res.ノードID = ノードID
                ' 行数 is the 1-based display row, while 行ID is the row's own ID, which stays the
                ' same when rows move.
                res.行数 = index + 1
                res.行ID = 行要素.行ID
                行文字列 = 行文字列.Replace(vbNewLine, "")
                行文字列 = 行文字列.Replace(vbLf, "")
                res.文字列 = 行文字列
                検索結果リスト.Add(res)
            End If

        Next
        Return 検索結果リスト
    End Function
    ''' <summary>
    ''' Collects rows carrying a sticky-note value 1 to 8. A 検索フラグ of 0 accepts all eight values;
    ''' any other value keeps only rows with exactly that note.
    ''' </summary>
    Public Function 検索結果リスト_ふせん(ByVal 引親父 As 親父クラス, ByVal 検索フラグ As Integer) As List(Of 検索結果要素クラス)
        検索結果リスト_ふせん = New List(Of 検索結果要素クラス)

        Dim タイトル名称 As String = Me._タイトル名称
        タイトル名称 = タイトル名称.Replace(vbNewLine, "")
        タイトル名称 = タイトル名称.Replace(vbLf, "")

        Dim 最大行idx = Me.最大行idx
        For index = 0 To 最大行idx
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)

            Select Case 行要素.ふせん1から8
                Case 1 To 8
                    If 検索フラグ <> 0 Then
                        If 行要素.ふせん1から8 <> 検索フラグ Then
                            Continue For
                        End If
                    End If

                    Dim res As New 検索結果要素クラス
                    If Me._タイトル記号 <> "" Then
                        res.明細名 = Me._タイトル記号 & "." & タイトル名称
                    Else
                        res.明細名 = タイトル名称
                    End If
                    res.ノードID = ノードID
                    res.行数 = index + 1
                    res.行ID = 行要素.行ID
                    ' The result text starts with the configured note text for that note number,
                    ' followed by "■" and the row's text columns.
                    Dim ふせん付き行文字列 As String = 引親父.ポプリ設定.文字列リスト_ふせん(行要素.ふせん1から8)
                    ふせん付き行文字列 = ふせん付き行文字列 & "　■　" & 行要素._記号 & "　　" & 行要素._名称 & "　　" & 行要素._仕様 & "　　" & 行要素._備考(0) & "　　" & 行要素._備考(1)
                    ふせん付き行文字列 = ふせん付き行文字列.Replace(vbNewLine, "")
                    ふせん付き行文字列 = ふせん付き行文字列.Replace(vbLf, "")
                    res.文字列 = ふせん付き行文字列
                    検索結果リスト_ふせん.Add(res)
            End Select
        Next
        Debug.Print(検索結果リスト_ふせん.Count)
        Return 検索結果リスト_ふせん
    End Function
    ''' <summary>
    ''' Every non-empty 検索2 and 検索3 must appear in 文字列, and neither non-empty 絞込 term may appear;
    ''' empty terms are ignored. For example, 検索2="鉄" with 絞込1="塗装" accepts "鉄骨 組立" but rejects "鉄骨
    ''' 塗装".
    ''' </summary>
    Public Function 絞込結果(ByVal 文字列 As String, ByVal 検索2 As String, ByVal 検索3 As String, ByVal 絞込1 As String, ByVal 絞込2 As String, ByRef 引親父 As 親父クラス) As Boolean
        If 検索2 <> "" Then
            If 判定_指定文字列を含む2018(文字列, 検索2) = False Then
                Return False
            End If
        End If
        If 検索3 <> "" Then
            If 判定_指定文字列を含む2018(文字列, 検索3) = False Then
                Return False
            End If
        End If

        If 絞込1 <> "" Then
            If 判定_指定文字列を含む2018(文字列, 絞込1) Then
                Return False
            End If
        End If
        If 絞込2 <> "" Then
            If 判定_指定文字列を含む2018(文字列, 絞込2) Then
                Return False
            End If
        End If

        Return True
    End Function
    '----------------------------------------------------------------------------
    Public Function 行グループに含みます_指定行(ByVal 指定行 As Integer) As Boolean
        ' Linear scan over every group; returns True as soon as any group holds 指定行.
        For Each リスト As List(Of Integer) In Me.行グループリスト
            For Each 行 As Integer In リスト
                If 行 = 指定行 Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function
    '----------------------------------------------------------------------------
    Public Function 起動時処理_合計フル更新(ByVal 明細番号0から3 As Integer, ByRef 引親父 As 親父クラス) As Long
        ' Adds every row's rounded amount for the set, passing True as the third argument, unlike
        ' the other sums here. It stores the result through the default indexer, which keeps only
        ' sets 0 and 1.
        Dim 合計金額 As Long = 0
        Dim 最大行idx = Me.最大行idx
        For index = 0 To 最大行idx
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)
            合計金額 += 行要素._金額_積立用_丸め済(明細番号0から3, 引親父, True)
        Next
        Me._再計算後合計(明細番号0から3, 引親父) = 合計金額
        Return 合計金額
    End Function

    ''' <summary>
    ''' Any row other than blank, title or total counts as content, including text and subtotal
    ''' rows.
    ''' </summary>
    Public Function ゼロ明細_明細あります() As Boolean
        Dim 最大行idx = Me.最大行idx
        For index = 0 To 最大行idx
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.B空白行, 宣言.行属性.Cタイトル行, 宣言.行属性.L合計

                Case Else
                    Return True
            End Select
        Next
        Return False
    End Function

    ''' <summary>
    ''' Appends node IDs depth-first in row order, this node first, then each child reached through
    ''' parent and cost rows. When not printing, every reachable node is listed.
    ''' </summary>
    Public Sub セット以下ノードリスト(ByRef 仮リスト As List(Of Integer), ByRef 引親父 As 親父クラス, ByVal 印刷中です As Boolean, ByVal 別紙の処理 As 宣言.別紙明細は)
        If 印刷中です Then
            ' A node set to not output is skipped together with its whole subtree, because the
            ' method returns before recursing.
            If Me.子明細出力設定 = 宣言.子明細出力設定.出力しない Then
                Return
            Else
                ' Uses And rather than AndAlso, so both set totals are computed. A node whose two
                ' totals are both zero is then handled by the zero-detail setting: skipped always,
                ' kept always, or skipped unless it has content rows.
                If Me._ノード合計_フル計算ではない(0, 引親父) = 0 _
                And Me._ノード合計_フル計算ではない(1, 引親父) = 0 Then
                    Select Case 引親父.ポプリ設定.出力設定_ゼロ明細
                        Case 宣言.ゼロ明細は.明細あれば出力
                            If ゼロ明細_明細あります() = False Then

                                Return
                            End If
                        Case 宣言.ゼロ明細は.出力する

                        Case 宣言.ゼロ明細は.出力しない
                            Return
                    End Select
                End If
                Select Case 別紙の処理
                    Case 宣言.別紙明細は.通常と別紙全部
                        仮リスト.Add(Me.ノードID)
                    ' In normal-only mode, a node marked for separate output is not listed, but
                    ' recursion below still visits its children.
                    Case 宣言.別紙明細は.通常明細のみ
                        Select Case Me.子明細出力設定
                            Case 宣言.子明細出力設定.通常明細
                                仮リスト.Add(Me.ノードID)
                            Case 宣言.子明細出力設定.出力しない
                            Case 宣言.子明細出力設定.別紙明細
                        End Select
                    Case 宣言.別紙明細は.別紙明細のみ
                        Select Case Me.子明細出力設定
                            Case 宣言.子明細出力設定.通常明細
                            Case 宣言.子明細出力設定.出力しない
                            ' Once a separate-output node is found, the mode switches to include
                            ' everything, so all its descendants are listed. 別紙の処理 is ByVal, so
                            ' the change reaches only this node's own recursion and not its
                            ' siblings.
                            Case 宣言.子明細出力設定.別紙明細
                                仮リスト.Add(Me.ノードID)
                                別紙の処理 = 宣言.別紙明細は.通常と別紙全部
                        End Select
                End Select
            End If
        Else
            仮リスト.Add(Me.ノードID)
        End If

        Dim 最大行idx = Me.最大行idx
        For index = 0 To 最大行idx
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)
            Dim 仮子ノード As ノードクラス

            Select Case 行要素.パブ行属性
                ' Only parent and cost rows link to child nodes. A child ID that 指定ノード does not
                ' resolve is skipped silently.
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    仮子ノード = 引親父.指定ノード(行要素.子明細ID)
                    If IsNothing(仮子ノード) = False Then
                        仮子ノード.セット以下ノードリスト(仮リスト, 引親父, 印刷中です, 別紙の処理)
                    End If
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Export variant: lists this node and every reachable descendant with no output-setting or
    ''' zero-total filtering.
    ''' </summary>
    Public Sub セット以下ノードリスト_エクセル(ByRef 仮リスト As List(Of Integer), ByRef 引親父 As 親父クラス)
        仮リスト.Add(Me.ノードID)

        Dim 最大行idx = Me.最大行idx
        For index = 0 To 最大行idx
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)
            Dim 仮子ノード As ノードクラス
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    仮子ノード = 引親父.指定ノード(行要素.子明細ID)
                    If IsNothing(仮子ノード) = False Then
                        仮子ノード.セット以下ノードリスト_エクセル(仮リスト, 引親父)
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Looks up a row by its stable ID rather than its position; returns Nothing when no row has
    ''' that ID.
    ''' </summary>
    Public Function 指定行要素_行ID指定(ByVal 行ID As Integer) As 行要素クラス
        For index = 0 To Me.行要素リストcount - 1
            Dim 仮行要素 = Me.行要素リスト(index)
            If 仮行要素.行ID = 行ID Then
                Return 仮行要素
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Clears the flag on this node first and then on each child reached through parent and cost
    ''' rows. Negative child IDs mean no child and are skipped before the lookup.
    ''' </summary>
    Public Sub 要否チェック(ByRef 引親父 As 親父クラス)
        Me.プラ_削除する = False
        Dim 最大行idx = Me.最大行idx
        For index = 0 To 最大行idx
            Dim 行要素 As 行要素クラス = Me.行要素リスト(index)
            Dim 仮子ノード As ノードクラス
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    If 行要素.子明細ID < 0 Then
                        Continue For
                    End If
                    仮子ノード = 引親父.指定ノード(行要素.子明細ID)
                    If IsNothing(仮子ノード) = False Then
                        仮子ノード.要否チェック(引親父)
                    End If
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Default indexer on set number. Reading 2 or 3 falls out of the Select and returns 0. Writing
    ''' 2 or 3 is ignored. A written Decimal is converted to Long when stored.
    ''' </summary>
    Default Public Property _再計算後合計(ByVal 引0から3 As Integer, 引親父 As 親父クラス) As Decimal
        Get
            Select Case 引0から3
                Case 0
                    Return Me.プラ_再計算後合計0
                Case 1
                    Return Me.プラ_再計算後合計1
            End Select
        End Get
        Set(value As Decimal)
            Select Case 引0から3
                Case 0
                    Me.プラ_再計算後合計0 = value
                Case 1
                    Me.プラ_再計算後合計1 = value
            End Select
        End Set

    End Property


#Region "行セル金額単位数量備考単価の取得、設定等"
    ''' <summary>
    ''' Indexes past the last row return Nothing instead of throwing. Negative indexes are not
    ''' checked, so callers must pass 0 or more.
    ''' </summary>
    Public Function 指定行要素_行指定(ByVal 引行 As Integer) As 行要素クラス
        If 引行 <= 最大行idx Then
            Return Me.行要素リスト(引行)
        Else
            Return Nothing
        End If
    End Function

    '----------------------------------------------------------------------------
    Public Sub セルデータ更新_手入力でセル変更(ByVal 引行 As Integer, ByVal 引列 As Integer, ByVal 引文字列 As String, ByRef 引親父 As 親父クラス)
        Debug.Print("のーどくらす　セルデータ更新_手入力でセル変更")
        Dim 仮行要素 As 行要素クラス = Me.行要素リスト(引行)

        ' Editing a cell can promote a row's type first. On a blank row, amount columns 16 and 21
        ' make it F値引行, text columns 10, 11, 12, 17 and 22 make it D文字行, and any other column
        ' makes it E通常行. On a text row, the amount columns make F and columns 13–15 and 18–20 make
        ' E.
        Select Case Me.行要素リスト(引行).パブ行属性
            Case 宣言.行属性.B空白行
                Select Case 引列
                    Case 16, 21 '金額0 _金額1
                        仮行要素.属性セット(宣言.行属性.F値引行, 引親父, Me)
                    Case 10, 11, 12, 17, 22 '記号、名称、仕様、備考0、備考1
                        仮行要素.属性セット(宣言.行属性.D文字行, 引親父, Me)
                    Case Else
                        仮行要素.属性セット(宣言.行属性.E通常行, 引親父, Me)
                End Select
            Case 宣言.行属性.D文字行
                Select Case 引列
                    Case 16, 21 '金額0 _金額1
                        仮行要素.属性セット(宣言.行属性.F値引行, 引親父, Me)
                    Case 13, 14, 15, 18, 19, 20 '数量0、単価0、数量1、単価1
                        仮行要素.属性セット(宣言.行属性.E通常行, 引親父, Me)
                End Select
        End Select

        仮行要素 = Me.行要素リスト(引行)
        引親父.編集されました = True
        Debug.Print("のーどくらす　セルデータ更新_手入力でセル変更　⇒　仮行要素.外部からの文字列セット")
        仮行要素.外部からの文字列セット(引文字列, 引列, 引親父)

    End Sub
#End Region


#Region "行挿入、行削除　行クリップ"

    '----------------------------------------------------------------------------
    Public Function 空行追加_指定行_個数(ByVal 引個数 As Integer, ByVal 指定行 As Integer) As Boolean
        ' Each blank is inserted at the same index, so they stack in front of the row that was at
        ' 指定行. No return value is set, so the Function returns False.
        For index = 1 To 引個数
            Me.新しい行要素挿入_指定行_ID付与_リストadd(宣言.行属性.B空白行, 指定行)
        Next
    End Function
    ''' <summary>
    ''' Pastes over the row at 指定行 in place and keeps that slot's row ID, so ID lookups still find
    ''' the slot.
    ''' </summary>
    Public Sub 行コマンド_コピー行貼付_行要素セット(ByVal 指定行 As Integer, 引行要素 As 行要素クラス)
        Debug.Print("☆☆☆行コマンド_コピー行挿入_行要素セット")

        Dim 元行ID As Integer = Me.行要素リスト(指定行).行ID

        Select Case 引行要素.パブ行属性
            ' Parent and cost rows are pasted as plain normal rows carrying only their text, so
            ' the copy does not point to the source's child node. Other types are deep-copied
            ' whole.
            Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                Dim 行要素 As New 行要素クラス(元行ID, 宣言.行属性.E通常行)
                行要素._記号 = 引行要素._記号
                行要素._名称 = 引行要素._名称
                行要素._仕様 = 引行要素._仕様
                行要素._備考(0) = 引行要素._備考(0)
                行要素._備考(1) = 引行要素._備考(1)
                Me.行要素リスト(指定行) = 行要素
            Case Else
                Me.行要素リスト(指定行) = 深コピ(Of 行要素クラス)(引行要素)
        End Select
        Me.行要素リスト(指定行).行ID = 元行ID
    End Sub
    ''' <summary>
    ''' Removes only the row. Any child node the row points to stays in the parent's node list.
    ''' </summary>
    Public Sub 行削除(ByVal 指定行 As Integer)
        '行グループありの場合はあらかじめ消しておく　解除必要
        '子の削除を行わないのはコピー時に必要なため
        Me.行要素リスト.RemoveAt(指定行)
    End Sub
#End Region

#Region "プロパティ系"
	''' <summary>
	''' Returns -1 for an empty list. Loops written as 0 To 最大行idx then run zero times.
	''' </summary>
	Public ReadOnly Property 最大行idx() As Integer
        Get
            Return Me.行要素リスト.Count - 1
        End Get
	End Property
	''' <summary>
	''' 指定行 may equal the row count, which appends at the end. Beyond that, a message box is shown
	''' and False returned. A count of 0 also returns False, and nothing is inserted.
	''' </summary>
	Public Function 新しい行要素挿入_指定行_ID付与_リストadd_指定行数(ByVal 引属性 As 宣言.行属性, ByVal 指定行 As Integer, ByVal 行数 As Integer) As Boolean
		Debug.Print("▼新しい行要素挿入_指定行_ID付与_リストadd_指定行数")
		If 指定行 > Me.最大行idx + 1 Then
			MsgBox("エラー、指定行はリストindxより大きいので終了します")
            Return False
        End If

        If 行数 = 0 Then
			Return False
		End If

        For index = 1 To 行数
            Me.新しい行要素挿入_指定行_ID付与_リストadd(引属性, 指定行)
        Next
        Return True
    End Function
    ''' <summary>
    ''' The new row takes the current counter value as its ID and the counter advances only after a
    ''' successful insert, so a rejected index uses up no ID.
    ''' </summary>
    Public Function 新しい行要素挿入_指定行_ID付与_リストadd(ByVal 引属性 As 宣言.行属性, ByVal 指定行 As Integer) As 行要素クラス
        Debug.Print("▼新しい行要素挿入_指定行_ID付与_リストadd")
        If 指定行 > Me.最大行idx + 1 Then
            Debug.Print("指定行" & 指定行)
            Debug.Print("me.最大行idx□" & Me.最大行idx)
            MsgBox("エラー、指定行はリストindxより大きいので終了します")
            Return Nothing
        End If

        Dim 仮行要素 As New 行要素クラス(Me.累計行要素ID, 引属性)
        Me.行要素リスト.Insert(指定行, 仮行要素)
        Me.累計行要素ID += 1
        Return 仮行要素
    End Function
    '----------------------------------------------------------------------------
    Public Function 新しい行要素追加_最後尾_ID付与_リストadd_指定行数(ByVal 引属性 As 宣言.行属性, ByVal 行数 As Integer) As Boolean
        ' Returns False for a count of 0. A negative count also adds nothing, but returns True
        ' because the loop simply does not run.
        If 行数 = 0 Then
            Return False
        End If

        For index = 1 To 行数
            Me.新しい行要素追加_最後尾_ID付与_リストadd(引属性)
        Next
        Return True
    End Function
    ''' <summary>
    ''' Appends a row of the given type with the next ID. Every append path in this class ends here,
    ''' so the ID counter advances by exactly one per row.
    ''' </summary>
    Public Function 新しい行要素追加_最後尾_ID付与_リストadd(ByVal 引属性 As 宣言.行属性) As 行要素クラス
        Dim 仮行要素 As New 行要素クラス(Me.累計行要素ID, 引属性)
        Me.行要素リスト.Add(仮行要素)
        Me.累計行要素ID += 1
        Return 仮行要素
    End Function

    ''' <summary>
    ''' Returns the ID of the last blank added, or 0 when none were added. The same 0 comes back for
    ''' a negative count because the loop does not run.
    ''' </summary>
    Public Function 新しい空行要素追加_個数指定_ID付与(ByVal 引追加数 As Integer) As Integer
        If 引追加数 = 0 Then
            Return 0
        End If

        For index = 1 To 引追加数
            Dim 仮行要素 = Me.新しい行要素追加_最後尾_ID付与_リストadd(宣言.行属性.B空白行)
            新しい空行要素追加_個数指定_ID付与 = 仮行要素.行ID
        Next
    End Function
#End Region

#Region "改頁再配置そのた"

    ''' <summary>
    ''' Pads with blanks until index 引指定行 exists. For example, with 10 rows (最大行idx 9) and a target
    ''' of 12, 3 blanks are appended and 最大行idx becomes 12.
    ''' </summary>
    Public Sub 行不足の場合_指定行まで空行追加(ByVal 引指定行 As Integer, 引親父 As 親父クラス)
        If 引指定行 > Me.最大行idx Then
            Dim 不足数 As Integer = 引指定行 - Me.最大行idx
            Me.新しい空行要素追加_個数指定_ID付与(不足数)
        End If
    End Sub

#Region "処理中"
    ''' <summary>
    ''' 引行 is treated as 1-based. Values of 2 or less always give False, and so do indexes outside 1
    ''' to count-1. Amount-bearing and total rows give True; all other types give False.
    ''' </summary>
    Public ReadOnly Property 判定_消費税ターゲットいました(ByVal 引行 As Integer) As Boolean
        Get
            If 引行 <= 2 Then
                Return False
            End If

            Dim 行idx As Integer = 引行 - 1
            If 標準.判定_数値は範囲内です(1, Me.行要素リストcount - 1, 行idx, True) = False Then
                Return False
            End If

            Dim 仮行要素 As 行要素クラス = Me.行要素リスト(行idx)
            Select Case 仮行要素.パブ行属性
                Case 宣言.行属性.E通常行, 宣言.行属性.F値引行, 宣言.行属性.G親行, 宣言.行属性.H代価行
                    Return True
                Case 宣言.行属性.I小小計, 宣言.行属性.J小計, 宣言.行属性.K中計, 宣言.行属性.L合計
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Same boundary search as _計改合中小, written as an Excel SUM over column I, where list index i is
    ''' sheet row i + 2. A boundary at index 4 and this row at 10 give "=SUM(I7:I11)".
    ''' </summary>
    Public ReadOnly Property _計改合中小_エクセル範囲文字列(ByVal 引行 As Integer, ByVal 明細番号0から3 As Integer, 引親父 As 親父クラス) As String
        Get
            ' The Integer 0 returned here becomes the string "0" for rows that are not totals,
            ' while "" means a total row with nothing between it and its boundary.
            If 引行 < 1 Then
                Return 0
            End If

            '■ここから　　計算すべき計小中合、の場合の範囲がきまる
            Dim 範囲終端レベル As Integer = 0
            Select Case Me.行要素リスト(引行).パブ行属性
                Case 宣言.行属性.L合計
                    範囲終端レベル = 8
                Case 宣言.行属性.K中計
                    範囲終端レベル = 6
                Case 宣言.行属性.J小計
                    範囲終端レベル = 4
                Case 宣言.行属性.I小小計
                    範囲終端レベル = 2
                Case Else
                    Return 0
            End Select

            ' Without any earlier boundary of equal or higher level, the range starts after index
            ' 0, which is sheet row 3.
            Dim 範囲開始行idx As Integer = 0
            Dim 仮レベル As Integer = 0
            For index = 0 To 引行 - 1
                Select Case Me.行要素リスト(index).パブ行属性
                    Case 宣言.行属性.L合計
                        仮レベル = 8
                    Case 宣言.行属性.K中計
                        仮レベル = 6
                    Case 宣言.行属性.J小計
                        仮レベル = 4
                    Case 宣言.行属性.I小小計
                        仮レベル = 2
                    Case Else
                        Continue For
                End Select
                ' The last earlier total whose level is at least this row's level becomes the
                ' start boundary. Lower-level totals inside the range do not stop it.
                If 仮レベル >= 範囲終端レベル Then
                    範囲開始行idx = index
                End If
            Next
            '■ここまで　　計算すべき計小中合、の場合の範囲がきまる
            If 範囲開始行idx >= 引行 - 1 Then
                Return ""
            Else
                Dim str As String = "=SUM(I" & 範囲開始行idx + 1 + 2 & ":I" & 引行 - 1 + 2 & ")"
                Return str
            End If

        End Get
    End Property
    ''' <summary>
    ''' Sums the rows between this total row and the last earlier total of equal or higher level.
    ''' Order of levels: 小小計 2, 小計 4, 中計 6, 合計 8. Example rows: 0 title, 1–3 normal, 4 小計, 5–6
    ''' normal, 7 中計. The 小計 sums rows 1–3. The 中計 finds no boundary at level 6 or above, so it sums
    ''' rows 1–6, skipping the 小計 at 4.
    ''' </summary>
    Public ReadOnly Property _計改合中小(ByVal 引行 As Integer, ByVal 明細番号0から3 As Integer, ByVal 引親父 As 親父クラス) As Long
        Get
            If 引行 < 1 Then
                Return 0
            End If
            Dim 計算すべき計小中合 = 0
            Select Case Me.行要素リスト(引行).パブ行属性
                Case 宣言.行属性.L合計
                    計算すべき計小中合 = 8
                Case 宣言.行属性.K中計
                    計算すべき計小中合 = 6
                Case 宣言.行属性.J小計
                    計算すべき計小中合 = 4
                Case 宣言.行属性.I小小計
                    計算すべき計小中合 = 2
                Case Else
                    Return 0
            End Select

            Dim 範囲開始行 As Integer = 0

            Dim 仮レベル As Integer = 0
            For index = 0 To 引行 - 1
                Select Case Me.行要素リスト(index).パブ行属性
                    Case 宣言.行属性.L合計
                        仮レベル = 8
                    Case 宣言.行属性.K中計
                        仮レベル = 6
                    Case 宣言.行属性.J小計
                        仮レベル = 4
                    Case 宣言.行属性.I小小計
                        仮レベル = 2
                    Case Else
                        Continue For
                End Select
                If 仮レベル >= 計算すべき計小中合 Then
                    範囲開始行 = index
                End If
            Next

            Dim 加算金額 As New Decimal
            Try
                ' A boundary directly above the total, or a range that is empty, gives 0.
                If 範囲開始行 >= 引行 - 1 Then
                    Return 0
                End If

                For index = 範囲開始行 + 1 To 引行 - 1
                    Select Case Me.行要素リスト(index).パブ行属性
                        Case 宣言.行属性.N改計行
                            Continue For
                        Case 宣言.行属性.Cタイトル行, 宣言.行属性.B空白行
                            Continue For
                        Case 宣言.行属性.D文字行
                            Continue For

                        ' Parent, cost, discount and normal rows add their rounded amount. Nested
                        ' totals are skipped so nothing is counted twice. Tax rows add nothing in
                        ' this sum.
                        Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                            加算金額 = 加算金額 + Me.行要素リスト(index)._金額_積立用_丸め済(明細番号0から3, 引親父, False)
                        Case 宣言.行属性.F値引行, 宣言.行属性.E通常行
                            加算金額 = 加算金額 + Me.行要素リスト(index)._金額_積立用_丸め済(明細番号0から3, 引親父, False)
                        Case 宣言.行属性.M消費税行

                        Case 宣言.行属性.L合計
                            Continue For
                        Case 宣言.行属性.K中計
                            Continue For
                        Case 宣言.行属性.J小計
                            Continue For
                        Case 宣言.行属性.I小小計
                            Continue For
                    End Select
                Next
                ' Sums above 100000000000000 are replaced by the fixed value 1111111111111111,
                ' which the Catch branch also returns after its message box.
                If 加算金額 > 100000000000000 Then
                    加算金額 = 1111111111111111
                End If
            Catch ex As Exception
                MsgBox("算術結果がオーバーフローしました")
                Return 1111111111111111
            End Try

            Return 加算金額
        End Get
    End Property

    ''' <summary>
    ''' Whole-node sum for one set without nested totals. It starts at index 1, so the first row is
    ''' never summed, and it skips totals, N改計行, blank, title and text rows. Tax rows are not
    ''' excluded here, unlike in _計改合中小.
    ''' </summary>
    Public ReadOnly Property _ノード合計_フル計算ではない(ByVal セット番号 As Integer, ByVal 引親父 As 親父クラス) As Long
        Get
            Dim 渡ノードのトータル As Decimal
            Dim 仮行要素 As 行要素クラス

            For renbanIndex = 1 To Me.行要素リストcount - 1
                仮行要素 = Me.指定行要素_行指定(renbanIndex)
                If IsNothing(仮行要素) Then
                    MsgBox("行要素ヌルですエラー")
                    Continue For
                End If
                Select Case 仮行要素.パブ行属性
                    Case 宣言.行属性.L合計
                        Continue For
                    Case 宣言.行属性.J小計
                        Continue For
                    Case 宣言.行属性.I小小計
                        Continue For
                    Case 宣言.行属性.K中計
                        Continue For
                    Case 宣言.行属性.N改計行
                        Continue For
                    Case 宣言.行属性.B空白行
                        Continue For
                    Case 宣言.行属性.Cタイトル行
                        Continue For
                    Case 宣言.行属性.D文字行
                        Continue For
                End Select
                Dim ノードのトータル As Long = 仮行要素._金額_積立用_丸め済(セット番号, 引親父, False)
                If IsNothing(ノードのトータル) = False Then
                    渡ノードのトータル += ノードのトータル
                End If
            Next

            'オーバーフロー対策
            If 渡ノードのトータル > 100000000000000 Then
                渡ノードのトータル = 1111111111111111
            End If
            Return 渡ノードのトータル
        End Get
    End Property

    ''' <summary>
    ''' Delegates the read-only rule to the row. The row index is not range-checked before use.
    ''' </summary>
    Public ReadOnly Property 読取専用(ByVal 仮列 As Integer, ByVal 仮行 As Integer, ByVal 引親父 As 親父クラス) As Boolean
        Get
            Dim 仮行要素 As 行要素クラス = Me.指定行要素_行指定(仮行)
            Return 仮行要素.読取専用(仮列, 引親父)
        End Get
    End Property

#End Region

    Public ReadOnly Property タイトル記号_上位から累積(ByVal 引親父 As 親父クラス) As String
        Get
            If Me.親ノードID > 0 Then
                Dim 上位末尾 As String = 引親父.指定ノード(Me.親ノードID).タイトル記号_上位から累積(引親父)

                Dim ループ末尾 As String = ""
                If Me._タイトル記号 = "" Then
                    If 上位末尾 = "" Then
                        Return ""
                    Else
                        ループ末尾 = "[　]"
                        Return 上位末尾 & "-" & ループ末尾
                    End If

                Else
                    If 上位末尾 = "" Then
                        ループ末尾 = "[" & Me._タイトル記号 & "]"
                        Return ループ末尾
                    Else
                        ループ末尾 = "[" & Me._タイトル記号 & "]"
                        Return 上位末尾 & "-" & ループ末尾
                    End If
                End If

            Else
                If Me._タイトル記号 = "" Then
                    Return ""
                Else
                    Return "[" & Me._タイトル記号 & "]"
                End If
            End If
        End Get
    End Property

    Public ReadOnly Property 行要素リストcount() As Integer
        Get
            Return Me.行要素リスト.Count
        End Get
    End Property
    Public ReadOnly Property _記号(ByVal 引行 As Integer) As String
        Get
            Return Me.指定行要素_行指定(引行)._記号
        End Get
    End Property
    Public ReadOnly Property _名称(ByVal 引行 As Integer) As String
        Get
            Return Me.指定行要素_行指定(引行)._名称
        End Get
    End Property
    Public ReadOnly Property _仕様(ByVal 引行 As Integer) As String
        Get
            Return Me.指定行要素_行指定(引行)._仕様
        End Get
    End Property
    Public ReadOnly Property _単位(ByVal 引0から1 As Integer, ByVal 引行 As Integer) As String
        Get
            Return Me.指定行要素_行指定(引行)._単位(引0から1)
        End Get
    End Property
    ''' <summary>
    ''' Quantity text only for normal, parent and cost rows; every other type shows "".
    ''' </summary>
    Public ReadOnly Property _数量_表示用(ByVal 引0から1 As Integer, ByVal 引行 As Integer, ByVal 引親父 As 親父クラス) As String
        Get
            Dim 仮行要素 As 行要素クラス = Me.指定行要素_行指定(引行)

            Select Case 仮行要素.パブ行属性

                Case 宣言.行属性.E通常行, 宣言.行属性.G親行, 宣言.行属性.H代価行
                    Return Me.指定行要素_行指定(引行)._数量_表示用(引0から1, 引親父)
            End Select
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Unit price only for normal and cost rows; parent rows show no price even though they show a
    ''' quantity.
    ''' </summary>
    Public ReadOnly Property _単価_表示用(ByVal 引0から1 As Integer, ByVal 引行 As Integer, ByVal 引親父 As 親父クラス) As String
        Get
            Select Case Me.指定行要素_行指定(引行).パブ行属性
                Case 宣言.行属性.E通常行, 宣言.行属性.H代価行
                    Return Me.指定行要素_行指定(引行)._単価_表示用(引0から1, 引親父)
            End Select
            Return ""
        End Get
    End Property
    Public ReadOnly Property _備考(ByVal 引0から1 As Integer, ByVal 引行 As Integer) As String
        Get
            Return Me.指定行要素_行指定(引行)._備考(引0から1)
        End Get
    End Property
    ''' <summary>
    ''' Text rows return "" directly. Line rows use their own rounded amount. Subtotal and total
    ''' rows use _計改合中小. N改計行 uses the whole-node sum. Any other type, such as tax rows, stays at 0
    ''' and shows "0". The value is rounded by 整数丸め and formatted with separators, so 1234567
    ''' becomes "1,234,567".
    ''' </summary>
    Public ReadOnly Property _セル金額_表示用(ByVal 引0から1 As Integer, ByVal 引行 As Integer, 引親父 As 親父クラス) As String
        Get
            Dim 仮行要素 As 行要素クラス = Me.指定行要素_行指定(引行)
            Dim 金額_丸め済 As Decimal = 0

            Select Case 仮行要素.パブ行属性
                Case 宣言.行属性.B空白行
                    Return ""
                Case 宣言.行属性.Cタイトル行
                    Return ""
                Case 宣言.行属性.D文字行
                    Return ""
                Case 宣言.行属性.E通常行
                    金額_丸め済 = 仮行要素._金額_積立用_丸め済(引0から1, 引親父, False)
                Case 宣言.行属性.F値引行
                    金額_丸め済 = 仮行要素._金額_積立用_丸め済(引0から1, 引親父, False)
                Case 宣言.行属性.G親行
                    金額_丸め済 = 仮行要素._金額_積立用_丸め済(引0から1, 引親父, False)
                Case 宣言.行属性.H代価行
                    金額_丸め済 = 仮行要素._金額_積立用_丸め済(引0から1, 引親父, False)
                Case 宣言.行属性.L合計
                    金額_丸め済 = Me._計改合中小(引行, 引0から1, 引親父)
                Case 宣言.行属性.J小計
                    金額_丸め済 = Me._計改合中小(引行, 引0から1, 引親父)
                Case 宣言.行属性.I小小計
                    金額_丸め済 = Me._計改合中小(引行, 引0から1, 引親父)
                Case 宣言.行属性.K中計
                    金額_丸め済 = Me._計改合中小(引行, 引0から1, 引親父)
                Case 宣言.行属性.N改計行
                    金額_丸め済 = Me._ノード合計_フル計算ではない(引0から1, 引親父)

            End Select
            Dim 仮string As String
            Dim 仮long As Long = 引親父.整数丸め(金額_丸め済)
            仮string = 仮long.ToString("#,0")
            Return 仮string

        End Get
    End Property

    ''' <summary>
    ''' Maps a column kind to the matching per-row accessor, so PDF output shows the same text as
    ''' the screen. Unknown kinds give "".
    ''' </summary>
    Public ReadOnly Property _文字列_PDF作成の読込に使われてる(ByVal 引行 As Integer, ByVal 引列種別 As 宣言.列種別, ByVal 引親父 As 親父クラス) As String
        Get

            Select Case 引列種別
                Case 宣言.列種別.記号
                    Return Me._記号(引行)
                Case 宣言.列種別.名称
                    Return Me._名称(引行)
                Case 宣言.列種別.仕様
                    Return Me._仕様(引行)
                Case 宣言.列種別.単位0
                    Return Me._単位(0, 引行)
                Case 宣言.列種別.数量0
                    Return Me._数量_表示用(0, 引行, 引親父)
                Case 宣言.列種別.単価0
                    Return Me._単価_表示用(0, 引行, 引親父)
                Case 宣言.列種別.金額0
                    Return Me._セル金額_表示用(0, 引行, 引親父)
                Case 宣言.列種別.備考0
                    Return Me._備考(0, 引行)
                Case 宣言.列種別.単位1
                    Return Me._単位(1, 引行)
                Case 宣言.列種別.数量1
                    Return Me._数量_表示用(1, 引行, 引親父)
                Case 宣言.列種別.単価1
                    Return Me._単価_表示用(1, 引行, 引親父)
                Case 宣言.列種別.金額1
                    Return Me._セル金額_表示用(1, 引行, 引親父)
                Case 宣言.列種別.備考1
                    Return Me._備考(1, 引行)
                Case Else
                    Return ""
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Returns the first N改計行 when 改め計あります is True, otherwise the first L合計 row, or -1 when there
    ''' is none.
    ''' </summary>
    Public Function 合計行idx(ByVal 改め計あります As Boolean) As Integer

        For index = 0 To Me.行要素リストcount - 1
            Dim 仮行要素 = Me.行要素リスト(index)
            If 改め計あります Then
                If 仮行要素.パブ行属性 = 宣言.行属性.N改計行 Then
                    Return index
                End If
            Else
                If 仮行要素.パブ行属性 = 宣言.行属性.L合計 Then
                    Return index
                End If
            End If
        Next
        Return -1
    End Function
#End Region


#Region "アプリケーション制御"
    ''' <summary>
    ''' Appends exactly one page of blank rows, using the configured rows per page.
    ''' </summary>
    Public Sub 空白頁追加(ByRef 引親父 As 親父クラス)
        Dim 頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
        For index = 1 To 頁行数
            Me.新しい行要素追加_最後尾_ID付与_リストadd(宣言.行属性.B空白行)
        Next
    End Sub

    ''' <summary>
    ''' Pages needed for a row count, rounded up. For example, 45 rows at 20 rows per page gives 3.
    ''' </summary>
    Public ReadOnly Property 頁数_指定行数による(ByVal 指定行数 As Integer, ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 設定頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
            Dim 帳票の段数 As Integer = Math.Ceiling(指定行数 / 設定頁行数)
            Return 帳票の段数
        End Get
    End Property
    Public ReadOnly Property 頁数_現在行要素数による(ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 設定頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
            Dim 帳票の段数 As Integer = Math.Ceiling(Me.行要素リスト.Count / 設定頁行数)
            Return 帳票の段数
        End Get
    End Property
    ''' <summary>
    ''' Trailing blank rows do not count toward pages. When every row is blank, the full count is
    ''' used instead. An empty list gives 0 pages.
    ''' </summary>
    Public ReadOnly Property 頁数_空行を除く行要素数による(ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim ヌル以外行idx最終 As Integer = Me.行要素リスト.Count - 1
            For index = Me.行要素リスト.Count - 1 To 0 Step -1
                Dim 仮行要素 = Me.行要素リスト(index)
                If 仮行要素.パブ行属性 <> 宣言.行属性.B空白行 Then
                    ヌル以外行idx最終 = index
                    Exit For
                End If
            Next

            Dim 設定頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
            Dim 帳票の段数 As Integer = Math.Ceiling((ヌル以外行idx最終 + 1) / 設定頁行数)
            Return 帳票の段数
        End Get
    End Property

    ''' <summary>
    ''' First detail row = pre-title margin + title row + post-title margin. With both margins at 1:
    ''' blank at 0, title at 1, blank at 2, details from index 3.
    ''' </summary>
    Public ReadOnly Property 行idx_明細先頭行1から3(ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 明細先頭行idx As Integer = 引親父.アプリ設定.レイアウト再配置_タイトル前余白 + 1 + (引親父.アプリ設定.レイアウト再配置_タイトル後余白 + 1 - 1)
            Return 明細先頭行idx
        End Get
    End Property
    ''' <summary>
    ''' Height of the total block: rows before it, the total row itself, and rows after it.
    ''' </summary>
    Public ReadOnly Property 行数_合計マトリックス1から3(ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 合計表の行数 As Integer = 引親父.アプリ設定.レイアウト再配置_合計前余白 + 1 + 引親父.アプリ設定.レイアウト再配置_合計後余白
            Return 合計表の行数
        End Get
    End Property
    ''' <summary>
    ''' Page offset plus in-page position. With 30 rows per page and a post-total margin of 1, the
    ''' in-page index is 28, so page 2 gives 58.
    ''' </summary>
    Public ReadOnly Property 行idx_全体_合計位置(ByVal 頁数 As Integer, ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 頁内の位置 As Integer = Me.行idx_頁内_合計位置(引親父)
            Dim 改頁数 As Integer = (頁数 - 1) * 引親父.アプリ設定.帳票設定_頁行数
            Return 改頁数 + 頁内の位置
        End Get
    End Property
    ''' <summary>
    ''' Rows in all pages before the one containing the 指定行数-th row. For example, 45 rows at 20 per
    ''' page gives 40.
    ''' </summary>
    Public ReadOnly Property 行数_指定行idxの前頁までの行数(ByVal 指定行数 As Integer, ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
            Dim 頁数 As Integer = Me.頁数_指定行数による(指定行数, 引親父) - 1
            Return 頁数 * 頁行数
        End Get
    End Property
    ''' <summary>
    ''' Index within a page where the total row goes: the last row of the page minus the post-total
    ''' margin.
    ''' </summary>
    Public ReadOnly Property 行idx_頁内_合計位置(ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
            Dim 頁内位置 As Integer = 頁行数 - 1 - 引親父.アプリ設定.レイアウト再配置_合計後余白
            Return 頁内位置
        End Get
    End Property
    ''' <summary>
    ''' Scans from the end for the last non-blank row; returns 0 when every row is blank or the list
    ''' is empty.
    ''' </summary>
    Public ReadOnly Property 行idx_全体_空行以外最終行(ByVal 引親父 As 親父クラス) As Integer
        Get
            For index = Me.最大行idx To 0 Step -1
                Dim 仮行要素 As 行要素クラス = Me.行要素リスト(index)
                If 仮行要素.パブ行属性 <> 宣言.行属性.B空白行 Then
                    Return index
                End If
            Next
            Return 0
        End Get
    End Property
    ''' <summary>
    ''' Same scan as 行idx_全体_空行以外最終行; the total-insertion methods use this one.
    ''' </summary>
    Public ReadOnly Property 行idx_空行以外最終行(ByVal 引親父 As 親父クラス) As Integer
        Get
            For index = Me.最大行idx To 0 Step -1
                Dim 仮行要素 As 行要素クラス = Me.行要素リスト(index)
                If 仮行要素.パブ行属性 <> 宣言.行属性.B空白行 Then
                    Return index
                End If
            Next
            Return 0
        End Get
    End Property


    ''' <summary>
    ''' Page count times rows per page, which gives the padded row count for 指定行数.
    ''' </summary>
    Public ReadOnly Property 行数_頁掛頁行数_指定行数による(ByVal 指定行数 As Integer, ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 設定頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
            Dim 頁掛頁行数 As Integer = 設定頁行数 * Me.頁数_指定行数による(指定行数, 引親父)
            Return 頁掛頁行数
        End Get
    End Property
    Public ReadOnly Property 行数_頁掛頁行数_現在行要素数による(ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 設定頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
            Dim 頁掛頁行数 As Integer = 設定頁行数 * Me.頁数_現在行要素数による(引親父)
            Return 頁掛頁行数
        End Get
    End Property
    ''' <summary>
    ''' 再配置_行数整理 uses this as the target row count: whole pages up to the last non-blank row.
    ''' </summary>
    Public ReadOnly Property 行数_頁掛頁行数_空行を除く行要素数による(ByVal 引親父 As 親父クラス) As Integer
        Get
            Dim 設定頁行数 As Integer = 引親父.アプリ設定.帳票設定_頁行数
            Dim 頁掛頁行数 As Integer = 設定頁行数 * Me.頁数_空行を除く行要素数による(引親父)
            Return 頁掛頁行数
        End Get
    End Property

    ''' <summary>
    ''' Moves the title to index 0 so margin rows can be inserted relative to it. A node with no
    ''' title reports index 0 and is left unchanged.
    ''' </summary>
    Public Sub 再配置_タイトル行idxがゼロでないときゼロに移動()
        If Me.idxタイトル <> 0 Then
            Dim キープidx As Integer = Me.idxタイトル
            Dim 仮行要素クラス As 行要素クラス = Me.タイトル行要素FUNC

            Me.行要素リスト.RemoveAt(キープidx)
            Me.行要素リスト.Insert(0, 仮行要素クラス)
        End If
    End Sub
    ''' <summary>
    ''' First N改計行 index, or -1 when the node has none.
    ''' </summary>
    Public ReadOnly Property idx改計行() As Integer
        Get
            Dim 改計行idx As Integer = -1
            For index = 0 To Me.行要素リスト.Count - 1
                Dim 行 As 行要素クラス = Me.行要素リスト(index)
                If 行.パブ行属性 = 宣言.行属性.N改計行 Then
                    Return index
                End If
            Next
            Return 改計行idx
        End Get
    End Property
    ''' <summary>
    ''' Rebuilds the row layout so items respect page margins and grouped rows stay on one page,
    ''' then reinserts the total. Blank and total rows are removed first and regenerated, so any
    ''' blank row typed in by hand is lost.
    ''' </summary>
    Public Sub 再配置(ByRef 引親父 As 親父クラス)

        'トップノードの場合、設定で再処理を無効にした場合何もしない
        If 引親父.ポプリ設定.動作設定_最上位は並べ替えない = True Then
            ' When the setting is on, only node ID 0 is exempt; other top nodes are still
            ' rearranged.
            If ノードID = 0 Then
                Return
            End If
        End If

        Dim b帳票設定 As アプリ帳票設定クラス = 引親父.アプリ設定

        '空白行と合計行を一旦削除	処理はじめ---------------------------------------------------------------
        For index = (Me.最大行idx) To 0 Step -1
            Dim 仮行要素 = Me.行要素リスト(index)
            Select Case 仮行要素.パブ行属性
                Case 宣言.行属性.B空白行, 宣言.行属性.L合計
                    Me.行要素リスト.RemoveAt(index)
            End Select
        Next
        '空白行と合計行を一旦削除	処理おわり---------------------------------------------------------------

        Me.再配置_タイトル行idxがゼロでないときゼロに移動()

        ' The after-title blank is inserted at 1 first, while the title is still at 0; the
        ' before-title blank then goes in at 0 and pushes both down.
        If b帳票設定.レイアウト再配置_タイトル後余白 > 0 Then
            Me.空行追加_指定行_個数(1, 1)
        End If
        If b帳票設定.レイアウト再配置_タイトル前余白 > 0 Then
            Me.空行追加_指定行_個数(1, 0)
        End If

        ' Rows are rebuilt from a deep copy, so the list is cleared and refilled with copies of
        ' the original elements, not the elements themselves.
        Dim b行要素リスト As List(Of 行要素クラス) = 深コピ(Of List(Of 行要素クラス))(Me.行要素リスト)
        Me.行要素リスト.Clear() 'まず空にし

        Dim 設定頁行数 As Integer = b帳票設定.帳票設定_頁行数
        Dim 前行に小計があり前行頁又は次行頁先頭に空行を入れたあとか As Boolean = False

        '上記１回目空行又は小計後空行の処理をしない場合、２回目空行処理しない
        For index = 0 To b行要素リスト.Count - 1
            Dim 仮行要素 As 行要素クラス = b行要素リスト(index)
            Select Case index
                ' Leading blank or title rows in the first two positions are copied directly, so
                ' the page-edge padding below never acts before them.
                Case 0, 1
                    Select Case 仮行要素.パブ行属性
                        Case 宣言.行属性.B空白行, 宣言.行属性.Cタイトル行
                            '先頭行の再配置　強制３行目以降の処理で空行追加を行う
                            Me.行要素リスト.Add(仮行要素)
                            Continue For
                        Case Else

                    End Select
            End Select

            ' 前行の位置 is the in-page position of the last row already placed. The row being added
            ' will land one position later.
            Dim 引行数 As Integer = Me.最大行idx
            Dim 前行の位置 As Integer = 引行数 Mod 設定頁行数

            If 仮行要素.下と結合する Then
                If 仮行要素.上と結合する = False Then
                    ' For the first row of a group, the group length decides placement. With 30
                    ' rows per page, a bottom margin of 1 and the last row at position 26, a 3-row
                    ' group would reach 29, past the limit of 28. So 1 + 30 − 1 − 26 = 4 blanks
                    ' are added with a top margin of 1, and the group starts at position 1 of the
                    ' next page.
                    Dim 結合行の行数 As Integer = Me.行グループマトリックス行数_下行のみ積上(index, False, b行要素リスト)

                    Dim 結合行の最下行 As Integer = 前行の位置 + 結合行の行数
                    Dim 頁内最下行 As Integer = 設定頁行数 - 1 - b帳票設定.レイアウト再配置_頁下余白

                    If 結合行の最下行 > 頁内最下行 Then
                        Dim 空行挿入数 As Integer = b帳票設定.レイアウト再配置_頁上余白 + 設定頁行数 - 1 - 前行の位置
                        Me.新しい空行要素追加_個数指定_ID付与(空行挿入数)
                    End If
                End If
            End If

            引行数 = Me.最大行idx
            前行の位置 = 引行数 Mod 設定頁行数

            Dim Q = True
            ' When the row would land on the last row of a page, blanks keep that slot empty. Both
            ' margins at 1 give 2 blanks, one at the page bottom and one at the next page top, or
            ' 1 blank right after a subtotal spacer. With only a bottom margin, 1 blank is added
            ' unless a spacer was just added.
            If Q = (前行の位置 = 設定頁行数 - 2) Then
                If b帳票設定.レイアウト再配置_頁下余白 = 1 And b帳票設定.レイアウト再配置_頁上余白 = 1 Then
                    If 前行に小計があり前行頁又は次行頁先頭に空行を入れたあとか Then
                        Me.新しい空行要素追加_個数指定_ID付与(1)
                    Else
                        Me.新しい空行要素追加_個数指定_ID付与(2)
                    End If
                ElseIf b帳票設定.レイアウト再配置_頁下余白 = 1 Then
                    If 前行に小計があり前行頁又は次行頁先頭に空行を入れたあとか Then
                    Else
                        Me.新しい空行要素追加_個数指定_ID付与(1)
                    End If
                End If

            ElseIf Q = (前行の位置 = 設定頁行数 - 1) Then
                ' The row would be the first of a new page, so a top margin of 1 inserts one blank
                ' ahead of it.
                If b帳票設定.レイアウト再配置_頁上余白 = 1 Then
                    Me.新しい空行要素追加_個数指定_ID付与(1)
                End If
            End If

            前行に小計があり前行頁又は次行頁先頭に空行を入れたあとか = False

            Me.行要素リスト.Add(仮行要素)

            ' A blank follows each subtotal-level row. The flag tells the next iteration that one
            ' spacer is already in place, so the page-bottom rule adds one fewer blank.
            If 引親父.アプリ設定.レイアウト再配置_小計後余白 = 1 Then
                Select Case 仮行要素.パブ行属性
                    Case 宣言.行属性.I小小計, 宣言.行属性.J小計, 宣言.行属性.K中計
                        Me.新しい空行要素追加_個数指定_ID付与(1)
                        前行に小計があり前行頁又は次行頁先頭に空行を入れたあとか = True
                End Select
            End If
        Next

        ' The total row is placed last, because its position depends on where the rebuilt rows
        ' end.
        Me.再配置_合計行挿入_強制(引親父) '強制の場合、再配置_行数整理(引親父)呼び出される

    End Sub
    ''' <summary>
    ''' Counts rows from 仮行 to the end of its merged group by recursing downward. For rows 5 (linked
    ''' down), 6 (both ways) and 7 (linked up), calling at 5 gives 1 + (1 + 1) = 3. A standalone row
    ''' gives 1. The recursive call passes True, so a following row not linked upward adds 0.
    ''' </summary>
    Public ReadOnly Property 行グループマトリックス行数_下行のみ積上(ByVal 仮行 As Integer, ByVal 上に通知する As Boolean, ByVal 仮リスト As List(Of 行要素クラス))
        Get
            '
            '   Q行結合    結合行0前　結合行1前　結合行2前　結合行1前
            '   ■結合行   この関数で   この関数で   この前の      結合行0前
            '   ■結合行   lengthは     lengthは     行の         行 +=
            '   静止行     0         1           ２行目以降    結合行1前_lenth
            '
            '   ■静止行 　lengthは1　　 lengthは1  　この関数で   何もしない
            '
            Dim 行要素 As 行要素クラス = 仮リスト(仮行)
            Dim Q = True
            If Q = (行要素.上と結合する = False And 行要素.下と結合する = False) Then
                If 上に通知する Then
                    Return 0
                Else
                    Return 1
                End If

            ElseIf Q = (行要素.上と結合する = False And 行要素.下と結合する = True) Then
                If 仮行 = 仮リスト.Count - 1 Then
                    If 上に通知する Then
                        Return 0
                    Else
                        Return 1
                    End If
                Else
                    If 上に通知する Then
                        Return 0
                    Else
                        Dim 結合行1前_lenth = Me.行グループマトリックス行数_下行のみ積上(仮行 + 1, True, 仮リスト)
                        Return 結合行1前_lenth + 1
                    End If
                End If

            ElseIf Q = (行要素.上と結合する = True And 行要素.下と結合する = True) Then
                If 仮行 = 仮リスト.Count - 1 Then
                    Return 1
                Else
                    Dim 結合行1前_lenth = Me.行グループマトリックス行数_下行のみ積上(仮行 + 1, True, 仮リスト)
                    Return 結合行1前_lenth + 1
                End If

            ElseIf Q = (行要素.上と結合する = True And 行要素.下と結合する = False) Then
                Return 1

            Else
                MsgBox("行マトリックスの積み上げエラー")
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Does nothing when a total or N改計行 row already exists. Otherwise the last row becomes the
    ''' total. When that row is not blank, a full blank page is appended first and its last row
    ''' becomes the total.
    ''' </summary>
    Public Sub 再配置_合計行挿入_なければ(ByRef 引親父 As 親父クラス)
        For Each 行要素 As 行要素クラス In Me.行要素リスト
            If 行要素.パブ行属性 = 宣言.行属性.L合計 _
            Or 行要素.パブ行属性 = 宣言.行属性.N改計行 Then
                Return
            End If
        Next

        ' When the last row is blank it becomes the total in place. Otherwise a blank page is
        ' added and its last row is used.
        Dim 直前行の位置 As Integer = Me.行要素リストcount - 1
        If Me.指定行要素_行指定(直前行の位置).パブ行属性 <> 宣言.行属性.B空白行 Then
            Me.空白頁追加(引親父)
            直前行の位置 = Me.行要素リストcount - 1
        End If
        Me.属性セット_ビューから(直前行の位置, 宣言.行属性.L合計, 引親父)
    End Sub
    ''' <summary>
    ''' Removes every total row, appends a blank for each so the row count stays the same, then
    ''' places one total at the fixed in-page position of the last page and tidies the count.
    ''' </summary>
    Public Sub 再配置_合計行挿入_強制(ByRef 引親父 As 親父クラス)
        Debug.Print("▼合計行強制挿入")
        Dim 記号 As String = ""
        Dim 仕様 As String = ""
        Dim 備考0 As String = ""
        Dim 備考1 As String = ""

        '既存の合計行削除
        Dim 最大行idx = Me.最大行idx
        For idx_既存 = 最大行idx To 0 Step -1
            Dim 行要素 As 行要素クラス = Me.行要素リスト(idx_既存)
            ' Walking backward, the text saved from total rows ends up being that of the
            ' lowest-index total. Only its symbol, spec and remarks are carried over; the name is
            ' not.
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.L合計
                    記号 = 行要素._記号
                    仕様 = 行要素._仕様
                    備考0 = 行要素._備考(0)
                    備考1 = 行要素._備考(1)
                    Me.行要素リスト.RemoveAt(idx_既存)
                    Me.新しい行要素追加_最後尾_ID付与_リストadd(宣言.行属性.B空白行)
                Case Else
            End Select
        Next

        '挿入必要行数を知り、挿入
        '下余白の取得なし⇒その行数より大きい、最大のn倍数　を求め、そこから_合計後余白を引き最後尾余白を足しそこに入れる
        Dim 挿入前空行以外最終行 As Integer = Me.行idx_空行以外最終行(引親父) + Me.行数_合計マトリックス1から3(引親父)
        ' Pages are sized to fit the content plus the total block. With 30 rows per page, the last
        ' non-blank row at 40 and a 3-row block, 43 + 1 = 44 rows need 2 pages (60 rows), so the
        ' total goes at 60 − 1 − 1 = 58 with a post-total margin of 1.
        Dim 挿入前空行以外最終行_頁数 As Integer = Me.頁数_指定行数による(挿入前空行以外最終行 + 1, 引親父)
        Dim 挿入前空行以外最終行_頁範囲行数 As Integer = Me.行数_頁掛頁行数_指定行数による(挿入前空行以外最終行 + 1, 引親父)

        ' Records a trailing discount row linked downward so it can be moved directly above the
        ' new total. An index of 0 means there is none.
        Dim 値引行の結合をあとでなおす_idx As Integer = 0
        With Me
            If .指定行要素_行指定(.行要素リスト.Count - 1).パブ行属性 = 宣言.行属性.F値引行 Then
                If .指定行要素_行指定(.行要素リスト.Count - 1).下と結合する Then
                    値引行の結合をあとでなおす_idx = .行要素リスト.Count - 1
                End If
            End If
        End With


        ' Pads with blanks up to the full page range, so the total index computed next exists in
        ' the list.
        If Me.行要素リストcount < 挿入前空行以外最終行_頁範囲行数 Then
            Dim 空行必要数 As Integer = 挿入前空行以外最終行_頁範囲行数 - Me.行要素リストcount

            Me.新しい行要素追加_最後尾_ID付与_リストadd_指定行数(宣言.行属性.B空白行, 空行必要数)
        End If


        '■下余白なしで挿入
        Dim 合計行idx = 挿入前空行以外最終行_頁範囲行数 - 1 - 引親父.アプリ設定.レイアウト再配置_合計後余白
        ' Turns the chosen row into the total through the same path as the screen, which leaves
        ' the row unchanged if it is already a total.
        Me.属性セット_ビューから(合計行idx, 宣言.行属性.L合計, 引親父)


        '--ここから　　元より記号名称仕様備考の記入があった場合の後処理
        Dim 仮行要素 As 行要素クラス = Me.指定行要素_行指定(合計行idx)
        仮行要素._記号 = 記号
        仮行要素._仕様 = 仕様
        仮行要素._備考(0) = 備考0
        仮行要素._備考(1) = 備考1
        '--ここまで　　元より記号名称仕様備考の記入があった場合の後処理

        '--ここから　　値引行の結合がある場合の後処理
        If 値引行の結合をあとでなおす_idx <> 0 Then
            仮行要素.上と結合する = True
            ' Removing the discount row from an index below the total shifts the total up by one.
            ' Inserting at 合計行idx − 1 then puts the discount row directly above it and moves the
            ' total back to 合計行idx, now marked as merged upward.
            Dim 一時値引行 As 行要素クラス = Me.行要素リスト(値引行の結合をあとでなおす_idx)
            Me.行要素リスト.RemoveAt(値引行の結合をあとでなおす_idx)
            Me.行要素リスト.Insert(合計行idx - 1, 一時値引行)
        End If
        '--ここまで　　値引行の結合がある場合の後処理


        Me.再配置_行数整理(引親父)

    End Sub
    ''' <summary>
    ''' Turns every total row into a blank in place without removing rows, so indexes and the row
    ''' count stay the same.
    ''' </summary>
    Public Sub 合計行クリア_空白行化()
        '手動ピリオドに使用

        Dim 最大行idx = Me.最大行idx
        For idx_既存 = 最大行idx To 0 Step -1
            Dim 行要素 As 行要素クラス = Me.行要素リスト(idx_既存)
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.L合計
                    行要素.初期化_文字書式属性削除_空白行にする()
                Case Else
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Screen-triggered variant of 再配置_合計行挿入_強制. Before placing the new total, it also strips the
    ''' trailing blank rows, including those appended for removed totals.
    ''' </summary>
    Public Sub 再配置_合計行挿入_画面から(ByRef 引親父 As 親父クラス)
        Debug.Print("▼合計行強制挿入")
        Dim 記号 As String = ""
        Dim 仕様 As String = ""
        Dim 備考0 As String = ""
        Dim 備考1 As String = ""

        '既存の合計行削除
        Dim 最大行idx = Me.最大行idx
        For idx_既存 = 最大行idx To 0 Step -1
            Dim 行要素 As 行要素クラス = Me.行要素リスト(idx_既存)
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.L合計
                    記号 = 行要素._記号
                    仕様 = 行要素._仕様
                    備考0 = 行要素._備考(0)
                    備考1 = 行要素._備考(1)
                    Me.行要素リスト.RemoveAt(idx_既存)
                    Me.新しい行要素追加_最後尾_ID付与_リストadd(宣言.行属性.B空白行)
                Case Else

            End Select
        Next

        '合計行削除起因の空行を削除  --ここから
        For idx_空行 = (Me.行要素リスト.Count - 1) To 0 Step -1
            Dim 次行行要素 As 行要素クラス = Me.指定行要素_行指定(idx_空行)
            Select Case 次行行要素.パブ行属性
                Case 宣言.行属性.B空白行
                    Me.行要素リスト.RemoveAt(idx_空行)
                Case Else
                    If Me.指定行要素_行指定(idx_空行).パブ行属性 = 宣言.行属性.F値引行 And Me.指定行要素_行指定(Me.行要素リスト.Count - 1).下と結合する Then

                    Else
                        Exit For
                    End If
            End Select
        Next
        '合計行削除起因の空行を削除  --ここまで


        '挿入必要行数を知り、挿入
        '下余白の取得なし⇒その行数より大きい、最大のn倍数　を求め、そこから_合計後余白を引き最後尾余白を足しそこに入れる
        Dim 挿入前空行以外最終行 As Integer = Me.行idx_空行以外最終行(引親父) + Me.行数_合計マトリックス1から3(引親父)
        Dim 挿入前空行以外最終行_頁数 As Integer = Me.頁数_指定行数による(挿入前空行以外最終行 + 1, 引親父)
        Dim 挿入前空行以外最終行_頁範囲行数 As Integer = Me.行数_頁掛頁行数_指定行数による(挿入前空行以外最終行 + 1, 引親父)

        Dim 値引行の結合をあとでなおす_idx As Integer = 0
        With Me
            If .指定行要素_行指定(.行要素リスト.Count - 1).パブ行属性 = 宣言.行属性.F値引行 Then
                If .指定行要素_行指定(.行要素リスト.Count - 1).下と結合する Then
                    値引行の結合をあとでなおす_idx = .行要素リスト.Count - 1
                End If
            End If
        End With


        If Me.行要素リストcount < 挿入前空行以外最終行_頁範囲行数 Then
            Dim 空行必要数 As Integer = 挿入前空行以外最終行_頁範囲行数 - Me.行要素リストcount

            Me.新しい行要素追加_最後尾_ID付与_リストadd_指定行数(宣言.行属性.B空白行, 空行必要数)
        End If


        '■下余白なしで挿入
        Dim 合計行idx = 挿入前空行以外最終行_頁範囲行数 - 1 - 引親父.アプリ設定.レイアウト再配置_合計後余白
        Me.属性セット_ビューから(合計行idx, 宣言.行属性.L合計, 引親父)


        '--ここから　　元より記号名称仕様備考の記入があった場合の後処理
        Dim 仮行要素 As 行要素クラス = Me.指定行要素_行指定(合計行idx)
        仮行要素._記号 = 記号
        仮行要素._仕様 = 仕様
        仮行要素._備考(0) = 備考0
        仮行要素._備考(1) = 備考1
        '--ここまで　　元より記号名称仕様備考の記入があった場合の後処理

        '--ここから　　値引行の結合がある場合の後処理
        If 値引行の結合をあとでなおす_idx <> 0 Then
            仮行要素.上と結合する = True
            Dim 一時値引行 As 行要素クラス = Me.行要素リスト(値引行の結合をあとでなおす_idx)
            Me.行要素リスト.RemoveAt(値引行の結合をあとでなおす_idx)
            Me.行要素リスト.Insert(合計行idx - 1, 一時値引行)
        End If
        '--ここまで　　値引行の結合がある場合の後処理


        Me.再配置_行数整理(引親父)

    End Sub

    ''' <summary>
    ''' Linear scan of the owner's node list by parent ID. Top nodes and missing parents give
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property 参親ノード(ByVal 引親父 As 親父クラス) As ノードクラス
        Get
            For Each 仮ノード As ノードクラス In 引親父.ノード実体リスト
                If 仮ノード.ノードID = Me.親ノードID Then
                    Return 仮ノード
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Returns the parent's parent ID, or -1 when the parent is not found.
    ''' </summary>
    Public ReadOnly Property 祖父ノードID(ByVal 引親父 As 親父クラス) As Integer
        Get
            For Each 仮ノード As ノードクラス In 引親父.ノード実体リスト
                If 仮ノード.ノードID = Me.親ノードID Then
                    Return 仮ノード.親ノードID
                End If
            Next
            Return -1
        End Get
    End Property
    ''' <summary>
    ''' Walks two levels up with nested scans; Nothing when any link in the chain is missing.
    ''' </summary>
    Public ReadOnly Property 参祖父ノード(ByVal 引親父 As 親父クラス) As ノードクラス
        Get
            For Each 仮ノード As ノードクラス In 引親父.ノード実体リスト
                If 仮ノード.ノードID = Me.親ノードID Then
                    For Each 仮祖父ノード As ノードクラス In 引親父.ノード実体リスト
                        If 仮祖父ノード.ノードID = 仮ノード.親ノードID Then
                            Return 仮祖父ノード
                        End If
                    Next
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Three levels up, with the same nested scans and the same Nothing result on a broken chain.
    ''' </summary>
    Public ReadOnly Property 参祖父祖父ノード(ByVal 引親父 As 親父クラス) As ノードクラス
        Get
            For Each 仮ノード As ノードクラス In 引親父.ノード実体リスト
                If 仮ノード.ノードID = Me.親ノードID Then
                    For Each 仮祖父ノード As ノードクラス In 引親父.ノード実体リスト
                        If 仮祖父ノード.ノードID = 仮ノード.親ノードID Then
                            For Each 仮祖父祖父ノード As ノードクラス In 引親父.ノード実体リスト
                                If 仮祖父祖父ノード.ノードID = 仮祖父ノード.親ノードID Then
                                    Return 仮祖父祖父ノード
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Four levels up; each level repeats a full scan of the node list.
    ''' </summary>
    Public ReadOnly Property 参祖父祖父祖父ノード(ByVal 引親父 As 親父クラス) As ノードクラス
        Get
            For Each 仮ノード As ノードクラス In 引親父.ノード実体リスト
                If 仮ノード.ノードID = Me.親ノードID Then
                    For Each 仮祖父ノード As ノードクラス In 引親父.ノード実体リスト
                        If 仮祖父ノード.ノードID = 仮ノード.親ノードID Then
                            For Each 仮祖父祖父ノード As ノードクラス In 引親父.ノード実体リスト
                                If 仮祖父祖父ノード.ノードID = 仮祖父ノード.親ノードID Then
                                    For Each 仮祖父祖父祖父ノード As ノードクラス In 引親父.ノード実体リスト
                                        If 仮祖父祖父祖父ノード.ノードID = 仮祖父祖父ノード.親ノードID Then
                                            Return 仮祖父祖父祖父ノード
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The title row of the new child takes the text of the parent row, and the row is linked to
    ''' the child through 子明細ID.
    ''' </summary>
    Public Function はじめて親行を開くときノード追加(ByRef 引行要素 As 行要素クラス, ByRef 引親父 As 親父クラス) As Boolean

        ' The new child is registered with this node's ID as its parent, so its parent-ID checks
        ' and upward copies resolve to this node.
        Dim a子ノード As ノードクラス = 引親父.子ノード追加_ID付与(Me.ノードID)
        Dim a子タイトル行 As 行要素クラス = a子ノード.タイトル行要素FUNC
        a子タイトル行._記号 = 引行要素._記号
        a子タイトル行._名称 = 引行要素._名称
        a子タイトル行._仕様 = 引行要素._仕様
        a子タイトル行._備考(0) = 引行要素._備考(0)
        a子タイトル行._備考(1) = 引行要素._備考(1)
        引行要素.子明細ID = a子ノード.ノードID

        Return True

    End Function

#End Region


#Region "コマンド、ボタン実行系"
    ''' <summary>
    ''' Returns False and changes nothing when the row already has the requested type or is the
    ''' title row. Otherwise it returns 属性セット's result.
    ''' </summary>
    Public Function 属性セット_ビューから(ByVal 引指定行 As Integer, ByVal 引変更後行属性 As 宣言.行属性, ByRef 引親父 As 親父クラス) As Boolean

        Dim 指定の行要素 = Me.行要素リスト(引指定行)

        If 指定の行要素.パブ行属性 = 引変更後行属性 Then
            Return False
        End If
        If 指定の行要素.パブ行属性 = 宣言.行属性.Cタイトル行 Then
            Return False
        End If
        Return 指定の行要素.属性セット(引変更後行属性, 引親父, Me)
    End Function
    ''' <summary>
    ''' Overwrites the target row with a deep copy of the clipboard's top row but keeps the target's
    ''' row ID. The owner then merges the clipboard's nodes under it. Clearing the ByRef clipboard
    ''' means a clipboard object can be pasted only once.
    ''' </summary>
    Public Function 行コマンド_親行貼付_親父にデータ挿入(ByVal 引指定行 As Integer, ByRef 引親父 As 親父クラス, ByRef 引親行クリップ As 親行クリップボードクラス) As Boolean
        Debug.Print("▼行コマンド_親行貼付_親父にデータ挿入")
        Dim 元行ID As Integer = Me.行要素リスト(引指定行).行ID
        Me.行要素リスト(引指定行) = 深コピ(Of 行要素クラス)(引親行クリップ.トップ行要素)
        Me.行要素リスト(引指定行).行ID = 元行ID
        Dim merged As Boolean = 引親父.行コマンド_親行貼付_データ挿入_親父内でノードidx付与(引親行クリップ.ノードリスト, Me, 引親行クリップ.ノードリスト(0), Me.行要素リスト(引指定行))
        引親行クリップ = Nothing
        Return merged
    End Function
    ''' <summary>
    ''' Requires a non-empty node list. The target row becomes a parent row named after the first
    ''' node's title, then the owner merges the nodes. The caller's list variable is cleared
    ''' afterwards.
    ''' </summary>
    Public Function 行コマンド_保存明細書を読込挿入_親父にデータ挿入(ByVal 引指定行 As Integer, ByRef 引親父 As 親父クラス, ByRef 仮リスト As List(Of ノードクラス)) As Boolean
        Debug.Print("▼行コマンド_保存明細書を読込挿入_親父にデータ挿入")
        If IsNothing(仮リスト) Then
            Return False
        ElseIf 仮リスト.Count < 1 Then
            Return False
        End If

        Dim 貼付行要素 As 行要素クラス = Me.行要素リスト(引指定行)
        貼付行要素.パブ行属性 = 宣言.行属性.G親行
        貼付行要素._記号 = 仮リスト(0)._タイトル記号
        貼付行要素._名称 = 仮リスト(0)._タイトル名称
        貼付行要素._仕様 = 仮リスト(0)._タイトル仕様
        Dim merged As Boolean = 引親父.行コマンド_親行貼付_データ挿入_親父内でノードidx付与(仮リスト, Me, 仮リスト(0), 貼付行要素)
        仮リスト = Nothing
        Return merged
    End Function
#End Region


    ''' <summary>
    ''' Tree-view items for parent and cost rows. An empty symbol becomes a full-width space. When
    ''' marked, rows without a child get a "▽" prefix. Rows without a child get node ID -2. Line
    ''' breaks are removed and titles are cut to 12 characters.
    ''' </summary>
    Public ReadOnly Property 子ノードリスト(Optional ByVal 三角付 As Boolean = True) As List(Of ノードアイテム)
        Get
            Dim リスト As New List(Of ノードアイテム)
            For Each 要素 As 行要素クラス In Me.行要素リスト
                Select Case 要素.パブ行属性
                    Case 宣言.行属性.G親行, 宣言.行属性.H代価行

                        Dim 子一覧アイテム As New ノードアイテム
                        Dim 記号 As String = 要素._記号
                        If 記号 = "" Then
                            記号 = "　"
                        End If

                        If 三角付 = True Then
                            If 要素.子明細あります = True Then
                                子一覧アイテム.タイトル = 記号 & "．" & 要素._名称
                                子一覧アイテム.ノードID = 要素.子明細ID
                            Else
                                子一覧アイテム.タイトル = "▽" & 記号 & "．" & 要素._名称
                                子一覧アイテム.ノードID = -2
                            End If
                        Else
                            If 要素.子明細あります = True Then
                                子一覧アイテム.ノードID = 要素.子明細ID
                            Else
                                子一覧アイテム.ノードID = -2
                            End If
                            If 記号 = "" Then
                                子一覧アイテム.タイトル = 要素._名称
                            Else
                                子一覧アイテム.タイトル = 記号 & "．" & 要素._名称
                            End If

                        End If

                        子一覧アイテム.タイトル = 子一覧アイテム.タイトル.Replace(vbNewLine, "")
                        子一覧アイテム.タイトル = 子一覧アイテム.タイトル.Replace(vbCr, "")
                        子一覧アイテム.タイトル = 子一覧アイテム.タイトル.Replace(vbLf, "")
                        If 子一覧アイテム.タイトル.Length > 12 Then
                            子一覧アイテム.タイトル = 標準.文字列取得左から(子一覧アイテム.タイトル, 12, False)
                        End If
                        子一覧アイテム.タイトル = 子一覧アイテム.タイトル.Replace(vbNewLine, "")

                        リスト.Add(子一覧アイテム)

                End Select
            Next
            Return リスト
        End Get
    End Property
    '------------------------------------------------------------------------
    Public Sub 再配置_タイトル行をトップに移動()

    End Sub

    ''' <summary>
    ''' Order matters: a total row is ensured and the row count normalized before sums are
    ''' recomputed. Totals for sets 0 and 1 are pushed to every ancestor before text is copied down
    ''' to children and up to the parent.
    ''' </summary>
    Public Sub ノード開閉_閉じる前処理_上下ノード合計更新や文字複写(ByRef 引親父 As 親父クラス)
        Debug.Print("■合計更新_ノード切替前処理")
        Me.再配置_合計行挿入_なければ(引親父)
        Me.再配置_行数整理(引親父)

        Me.上位まで合計値の更新(0, 引親父)
        Me.上位まで合計値の更新(1, 引親父)
        Me.親行の文字を下位ノードにコピー(引親父)
        Me.タイトル行の文字を上位ノードにコピー(引親父)
        Debug.Print("■合計更新_ノード切替前処理　完了")
    End Sub

#Region "行数を増減し頁数条件に合わせる"
    ''' <summary>
    ''' The target count is whole pages up to the last non-blank row. With 30 rows per page and the
    ''' last non-blank row at 44, the target is 60: a 52-row list gets 8 blanks, and a 70-row list
    ''' has up to 10 trailing blanks removed.
    ''' </summary>
    Public Sub 再配置_行数整理(ByRef 引親父 As 親父クラス)
        Debug.Print("●●再配置_行数整理")
        'この関数が呼ばれる場合頁掛行数に余りが出ている・・頁掛行数以上に行がたりない、または多い
        Dim 必要行数 As Integer = Me.行数_頁掛頁行数_空行を除く行要素数による(引親父)
        Dim 補正行数 As Integer = 必要行数 - Me.行要素リスト.Count

        If 補正行数 > 0 Then
            '疑問符行を含め行数が足りない場合、空行を追加
            Me.新しい空行要素追加_個数指定_ID付与(補正行数)

        ElseIf 補正行数 < 0 Then
            '------------------------------------
            '疑問符行を含め行数が多い場合、削除可能な行をまず削除
            '疑問符行を含め行数が多い場合、ヌル行を削除
            '------------------------------------
            Dim リムーブすべき行数 As Integer = -1 * 補正行数
            Me.行要素リストうしろトリム_空行_個数指定(リムーブすべき行数)

        End If
    End Sub

    ''' <summary>
    ''' Looks only at the last 減数 rows and removes the blanks among them. Non-blank rows in that
    ''' window stay, so fewer than 減数 rows may go. Nothing happens when the list has 減数 rows or
    ''' fewer.
    ''' </summary>
    Public Sub 行要素リストうしろトリム_空行_個数指定(ByVal 減数 As Integer)
        Debug.Print("▼行要素リストうしろトリム_ヌル行空行_個数指定")
        If Me.行要素リスト.Count < (減数 + 1) Then
            Return
        End If

        For index = Me.行要素リスト.Count - 1 To (Me.行要素リスト.Count - 1) - (減数 - 1) Step -1
            Dim 仮行要素 = Me.行要素リスト(index)
            Select Case 仮行要素.パブ行属性
                Case 宣言.行属性.B空白行
                    Me.行要素リスト.RemoveAt(index)
                Case Else
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Removes every trailing blank and stops at the first non-blank row from the end.
    ''' </summary>
    Public Sub 行要素リストうしろトリム_空行()
        Debug.Print("▼行要素リストをうしろからトリム　行要素の数は" & Me.行要素リスト.Count - 1)
        If Me.行要素リスト.Count = 0 Then
            Return
        End If

        For index = Me.行要素リスト.Count - 1 To 0 Step -1
            Dim 仮行要素 = Me.行要素リスト(index)
            Select Case 仮行要素.パブ行属性
                Case 宣言.行属性.B空白行
                    Me.行要素リスト.RemoveAt(index)
                Case Else
                    Exit For
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 both when the title is at index 0 and when there is no title, so callers cannot
    ''' tell the two apart.
    ''' </summary>
    Public Function idxタイトル() As Integer
        For index = 0 To Me.最大行idx
            Dim 後ろ3仮行要素 As 行要素クラス = Me.行要素リスト(index)
            If 後ろ3仮行要素.パブ行属性 = 宣言.行属性.Cタイトル行 Then
                Return index
            End If
        Next
        Return 0  'タイトルがない場合　ゼロ
    End Function
    ''' <summary>
    ''' First title row or Nothing. The title properties below read and write through this row.
    ''' </summary>
    Public Function タイトル行要素FUNC() As 行要素クラス
        For Each 後ろ3仮行要素 As 行要素クラス In Me.行要素リスト
            If 後ろ3仮行要素.パブ行属性 = 宣言.行属性.Cタイトル行 Then
                Return 後ろ3仮行要素
            End If
        Next
        Return Nothing
    End Function
#End Region
#Region "タイトル部分"
    ''' <summary>
    ''' Title text lives in the title row. Reads give "" and writes do nothing when the node has no
    ''' title row.
    ''' </summary>
    Public Property _タイトル記号() As String
        Get
            If IsNothing(Me.タイトル行要素FUNC) Then
                Return ""
            Else
                Return Me.タイトル行要素FUNC._記号
            End If
        End Get
        Set(value As String)
            If IsNothing(Me.タイトル行要素FUNC) Then
                Return
            Else
                Me.タイトル行要素FUNC._記号 = value
            End If
        End Set
    End Property

    Public Property _タイトル名称() As String
        Get
            If IsNothing(Me.タイトル行要素FUNC) Then
                Return ""
            Else
                Return Me.タイトル行要素FUNC._名称
            End If
        End Get
        Set(value As String)
            If IsNothing(Me.タイトル行要素FUNC) Then
                Return
            Else
                Me.タイトル行要素FUNC._名称 = value
            End If
        End Set
    End Property
    Public Property _タイトル仕様() As String
        Get
            If IsNothing(Me.タイトル行要素FUNC) Then
                Return ""
            Else
                Return Me.タイトル行要素FUNC._仕様
            End If
        End Get
        Set(value As String)
            If IsNothing(Me.タイトル行要素FUNC) Then
                Return
            Else
                Me.タイトル行要素FUNC._仕様 = value
            End If
        End Set
    End Property
    Public Property タイトル備考(ByVal 番号 As Integer) As String
        Get
            If IsNothing(Me.タイトル行要素FUNC) Then
                Return ""
            Else
                Return Me.タイトル行要素FUNC._備考(番号)
            End If
        End Get
        Set(value As String)
            If IsNothing(Me.タイトル行要素FUNC) Then
                Return
            Else
                Me.タイトル行要素FUNC._備考(番号) = value
            End If
        End Set
    End Property

#End Region


#Region "ノード間で文字のコピー"
    ''' <summary>
    ''' Pushes each parent and cost row's text into the title of its child node.
    ''' </summary>
    Public Sub 親行の文字を下位ノードにコピー(ByRef 引親父 As 親父クラス)
        Debug.Print("▼親行の文字を下位ノードにコピー")
        For Each 行要素 As 行要素クラス In Me.行要素リスト
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    Me.親行の文字を下位ノードにコピー_各行(行要素, 引親父)
            End Select
        Next
    End Sub
    Public Sub 親行の文字を下位ノードにコピー_各行(ByRef 仮行要素 As 行要素クラス, ByRef 引親父 As 親父クラス)
        If IsNothing(仮行要素.子明細ID) = False Then
            ' Only child IDs above zero are followed. The child's symbol and name are always
            ' replaced; the spec is copied only under the 記号名称仕様 link setting.
            If 仮行要素.子明細ID > 0 Then

                Dim 子idx As Integer = 仮行要素.子明細ID
                Dim 子ノード As ノードクラス = 引親父.指定ノード(子idx)

                子ノード._タイトル記号 = 仮行要素._記号
                子ノード._タイトル名称 = 仮行要素._名称
                If 引親父.ポプリ設定.動作設定_連動設定_タイトル行 = 宣言.連動項目_タイトル行上下ノード.記号名称仕様 Then
                    子ノード._タイトル仕様 = 仮行要素._仕様
                End If

            End If
        End If
    End Sub
    '----------------------------------------------------------------------------
    Public Sub タイトル行の文字を上位ノードにコピー(ByRef 引親父 As 親父クラス)
        Debug.Print("▼タイトル行の文字を上位ノードにコピー")
        ' Top nodes have nothing above to update. Otherwise only the first parent or cost row
        ' pointing at this node receives the title text.
        If Me.親ノードID = -1 Then
            Debug.Print("タイトル行の文字を上位ノードにコピー　最上位ノードなのでコピーしません")
            Return
        End If

        Dim 上位ノード As ノードクラス = 引親父.指定ノード(Me.親ノードID)

        For Each 行要素 As 行要素クラス In 上位ノード.行要素リスト
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    If 行要素.子明細ID = Me.ノードID Then
                        行要素._記号 = Me._タイトル記号
                        行要素._名称 = Me._タイトル名称
                        If 引親父.ポプリ設定.動作設定_連動設定_タイトル行 = 宣言.連動項目_タイトル行上下ノード.記号名称仕様 Then
                            行要素._仕様 = Me._タイトル仕様
                        End If
                        Return
                    End If
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Depth from the top: 0 for a node whose parent ID is -1, plus one per level via the parent
    ''' lookup.
    ''' </summary>
    Public ReadOnly Property 階層ゼロから(ByVal 引親父 As 親父クラス) As Integer
        Get
            If Me.親ノードID = -1 Then
                Return 0
            Else
                Return Me.参親ノード(引親父).階層ゼロから(引親父) + 1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Stores this node's whole-node sum for the set, then repeats on each ancestor up to the top.
    ''' Each ancestor recomputes from its own rows rather than adding this node's value.
    ''' </summary>
    Public Sub 上位まで合計値の更新(ByVal 引0から3 As Integer, ByRef 引親父 As 親父クラス)
        Me._再計算後合計(引0から3, 引親父) = Me._ノード合計_フル計算ではない(引0から3, 引親父)
        If Me.親ノードID = -1 Then
            Return
        Else
            Me.参親ノード(引親父).上位まで合計値の更新(引0から3, 引親父)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' With a pre-total margin of 1, pads so the total lands at its page position. With 30 rows per
    ''' page, the last row at 40 and a post-total margin of 1: 30 − ((40 + 2 + 1) mod 30) = 17
    ''' blanks. A remainder of 0 adds a full page.
    ''' </summary>
    Public Sub 直前まで空行を追加_ID付与(ByRef 引親父 As 親父クラス)
        '下余白の取得　あり⇒　その行数より大きい最大のn倍数　を求め空行で埋める
        With 引親父.アプリ設定
            Dim 設定頁行数 As Integer = .帳票設定_頁行数
            Select Case .レイアウト再配置_合計前余白
                Case 0
                    Exit Select
                Case 1
                    Dim 直前行の行idx As Integer = Me.最大行idx
                    Dim 空行挿入数 As Integer = 設定頁行数 - ((直前行の行idx + 2 + .レイアウト再配置_合計後余白) Mod 設定頁行数)
                    Me.新しい空行要素追加_個数指定_ID付与(空行挿入数)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' One string column per cell index 0–22, named by the index, and one table row per row
    ''' element, filled through the same cell text used for the screen.
    ''' </summary>
    Public Function 文字列データテーブル(ByVal 引親父 As 親父クラス) As DataTable
        Dim dataTable1 = New DataTable

        For 列idx = 0 To 22
            Dim datacolumn1 As New DataColumn(列idx, GetType(String))
            dataTable1.Columns.Add(datacolumn1)
        Next

        For 行idx = 0 To Me.最大行idx
            Dim datarow1 = dataTable1.NewRow
            dataTable1.Rows.Add(datarow1)

            For 列idx = 0 To 22
                dataTable1.Rows(行idx).Item(列idx) = Me._文字列表示用_セル指定_PDFと画面用(列idx, 行idx, 引親父, False)
            Next
        Next

        Return dataTable1
    End Function
#Region "新子表示設定"
    ''' <summary>
    ''' Parent and cost rows get "別" when their child detail is output separately (別紙明細). They show
    ''' ▼ when a child sheet exists and ▽ when not.
    ''' </summary>
    Public ReadOnly Property 行属性文字(ByVal 仮行 As Integer, ByVal 引親父 As 親父クラス) As String
        Get
            Dim 仮行要素 As 行要素クラス = Me.指定行要素_行指定(仮行)

            ' Each row type maps to a fixed short label; parent and cost rows combine two parts,
            ' and unknown types show "ｴﾗｰ".
            Select Case 仮行要素.パブ行属性
                Case 宣言.行属性.B空白行
                    Return "■"
                Case 宣言.行属性.Cタイトル行
                    Return "ﾀｲﾄﾙ"
                Case 宣言.行属性.D文字行
                    Return "文字"
                Case 宣言.行属性.E通常行
                    Return "一般"
                Case 宣言.行属性.F値引行
                    Return "直接"
                Case 宣言.行属性.M消費税行
                    Return "消費税"
                Case 宣言.行属性.G親行
                    Dim 別子 As String
                    If 仮行要素(引親父) = 宣言.子明細出力設定.別紙明細 Then
                        別子 = "別子"
                    Else
                        別子 = "子"
                    End If
                    Dim 三角 As String
                    If 仮行要素.子明細あります Then
                        三角 = "▼"
                    Else
                        三角 = "▽"
                    End If
                    Return 別子 & 三角
                Case 宣言.行属性.H代価行
                    Dim 別代 As String
                    If 仮行要素(引親父) = 宣言.子明細出力設定.別紙明細 Then
                        別代 = "別代"
                    Else
                        別代 = "代価"
                    End If
                    Dim 三角 As String
                    If 仮行要素.子明細あります Then
                        三角 = "▼"
                    Else
                        三角 = "▽"
                    End If
                    Return 別代 & 三角

                Case 宣言.行属性.I小小計
                    Return "小々計"
                Case 宣言.行属性.J小計
                    Return "小計"
                Case 宣言.行属性.K中計
                    Return "中計"
                Case 宣言.行属性.L合計
                    Return "合計"
                Case 宣言.行属性.N改計行
                    Return "改計"
                Case Else
                    Return "ｴﾗｰ"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Display colour by row type. Parent and cost rows are coloured by their output setting; an
    ''' unmatched setting leaves the colour at its default empty value.
    ''' </summary>
    Public ReadOnly Property 色_行属性別(ByVal 仮行 As Integer, ByVal 引親父 As 親父クラス) As System.Drawing.Color
        Get
            Dim 仮行要素 As 行要素クラス = Me.指定行要素_行指定(仮行)

            Dim 色 As System.Drawing.Color

            Select Case 仮行要素.パブ行属性
                Case 宣言.行属性.B空白行
                    色 = System.Drawing.Color.LightGray
                Case 宣言.行属性.Cタイトル行, 宣言.行属性.D文字行
                    色 = System.Drawing.Color.DarkGoldenrod
                Case 宣言.行属性.E通常行, 宣言.行属性.F値引行, 宣言.行属性.M消費税行
                    色 = System.Drawing.Color.Black
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    Select Case 仮行要素(引親父)
                        Case 宣言.子明細出力設定.出力しない
                            色 = System.Drawing.Color.Cyan
                        Case 宣言.子明細出力設定.通常明細
                            色 = System.Drawing.Color.Blue
                        Case 宣言.子明細出力設定.別紙明細
                            色 = System.Drawing.Color.Green
                        Case Else
                    End Select
                Case 宣言.行属性.I小小計, 宣言.行属性.J小計, 宣言.行属性.K中計, 宣言.行属性.L合計, 宣言.行属性.N改計行
                    色 = System.Drawing.Color.Magenta
                Case Else
                    色 = System.Drawing.Color.Black
            End Select

            Return 色
        End Get
    End Property

#End Region

#Region "表改ページ関連小変数 処理中"

    '----------------------------------------------------------------------------
    Public Sub 行グループ解除(ByVal 指定行 As Integer)
        ' Clears the merge flags of the whole group containing 指定行. For rows 3 (linked down), 4
        ' (both) and 5 (linked up), ungrouping at 4 clears 3 going up, 5 going down, and then 4
        ' itself. A start row clears downward from itself, and an end row clears upward from
        ' itself.
        Debug.Print("行グループ解除　指定行は" & 指定行)
        Dim 仮行要素 As 行要素クラス = Me.行要素リスト(指定行)

        Dim Q = True
        If Q = (仮行要素.上と結合する = False And 仮行要素.下と結合する = False) Then
            Return

        ElseIf Q = (仮行要素.上と結合する = False And 仮行要素.下と結合する = True) Then

            'idx改多状態下へ
            For j As Integer = 指定行 To Me.最大行idx
                Dim 相手行要素 As 行要素クラス = Me.行要素リスト(j)
                If Not (相手行要素.下と結合する) Then
                    相手行要素.上と結合する = False
                    相手行要素.下と結合する = False
                    Exit For
                Else
                    相手行要素.上と結合する = False
                    相手行要素.下と結合する = False
                End If
            Next

        ElseIf Q = (仮行要素.上と結合する = True And 仮行要素.下と結合する = True) Then
            '想定の中間
            'idx改多状態上へ
            For j As Integer = 指定行 - 1 To 0 Step -1
                Dim 相手行要素 As 行要素クラス = Me.行要素リスト(j)
                If Not (相手行要素.上と結合する) Then
                    相手行要素.上と結合する = False
                    相手行要素.下と結合する = False

                    Exit For
                Else
                    相手行要素.上と結合する = False
                    相手行要素.下と結合する = False

                End If
            Next

            'idx改多状態下へ
            For j As Integer = 指定行 + 1 To Me.最大行idx
                Dim 相手行要素 As 行要素クラス = Me.行要素リスト(j)
                If Not (相手行要素.下と結合する) Then
                    相手行要素.上と結合する = False
                    相手行要素.下と結合する = False

                    Exit For
                Else
                    相手行要素.上と結合する = False
                    相手行要素.下と結合する = False

                End If
            Next
            仮行要素.上と結合する = False
            仮行要素.下と結合する = False

        ElseIf Q = (仮行要素.上と結合する = True And 仮行要素.下と結合する = False) Then

            'idx改多状態上へ
            For j As Integer = 指定行 To 0 Step -1
                Dim 相手行要素 As 行要素クラス = Me.行要素リスト(j)
                If Not (相手行要素.上と結合する) Then
                    相手行要素.上と結合する = False
                    相手行要素.下と結合する = False
                    Exit For
                Else
                    相手行要素.上と結合する = False
                    相手行要素.下と結合する = False
                End If
            Next

        Else
        End If
    End Sub

#End Region
#Region "帳票行のための合成文字列"


    ''' <summary>
    ''' Sticky-note cell text. Rows with a note value below 1 give "". Otherwise it is the note's
    ''' symbol, or the first 3 characters of the note text, a line break and the symbol, or nothing,
    ''' depending on the output setting.
    ''' </summary>
    Public Function _文字列_セル指定_ふせん(ByVal 引列 As Integer, ByVal 引行 As Integer, ByRef 引親父 As 親父クラス) As String
        Dim 仮行要素 As 行要素クラス = Me.行要素リスト(引行)
        Dim テキスト As String = ""
        Dim 記号 As String = ""
        If 仮行要素.ふせん1から8 < 1 Then
            Return ""
        End If
        Select Case 引親父.アプリ設定.帳票設定_出力設定_ふせん記号
            Case 宣言.ふせん出力内容_記号.記号
                記号 = 宣言.ふせん記号(仮行要素.ふせん1から8)
                Return 記号
            Case 宣言.ふせん出力内容_記号.記号とメモ
                テキスト = 標準.文字列取得左から(引親父.ポプリ設定.文字列リスト_ふせん(仮行要素.ふせん1から8), 3, False)
                記号 = 宣言.ふせん記号(仮行要素.ふせん1から8)
                Return テキスト & vbNewLine & 記号
            Case 宣言.ふせん出力内容_記号.出力しない
                Return ""
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Cell text by column index. Cases are checked from the top and the first match wins, so unit
    ''' and quantity columns taken from the owner apply only when they do not equal an earlier fixed
    ''' case. Columns 1, 8 and 9 fall through to "".
    ''' </summary>
    Public Function _文字列表示用_セル指定_PDFと画面用(ByVal 引列 As Integer, ByVal 引行 As Integer, ByRef 引親父 As 親父クラス, ByVal pdfです As Boolean) As String
        '最上行を頁を探すのに利用するため、PDFで強化しました
        Dim 仮行要素 As 行要素クラス = Me.行要素リスト(引行)

        Dim 列idx_単位0 As Integer = 引親父._単位列0
        Dim 列idx_数量0 As Integer = 引親父._数量列0
        Dim 列idx_単位1 As Integer = 引親父._単位列1
        Dim 列idx_数量1 As Integer = 引親父._数量列1

        Select Case 引列

            Case 0
                ' Column 0 is the 1-based row number; the numeric values returned for columns 0,
                ' 2, 3 and 4 become strings.
                Return 引行 + 1
            Case 1
            Case 2
                Return 仮行要素.行ID
            Case 3
                Return 仮行要素.子明細ID
            Case 4
                Return 仮行要素.ふせん1から8
            Case 5
                ' Column 5 gives "1" on the first row of each page except row 0; all other rows
                ' fall through to "".
                If 引行 = 0 Then '1行目上部結合
                ElseIf 引行 Mod 引親父.アプリ設定.帳票設定_頁行数 = 0 Then
                    Return "1" '行なし
                End If
            Case 6
                ' Column 6 encodes merge state: 0 alone, 1 group start, 2 middle, 3 end.
                Dim Q = True
                If Q = (仮行要素.上と結合する = False And 仮行要素.下と結合する = False) Then
                    Return "0"
                ElseIf Q = (仮行要素.上と結合する = False And 仮行要素.下と結合する = True) Then
                    Return "1"
                ElseIf Q = (仮行要素.上と結合する = True And 仮行要素.下と結合する = True) Then
                    Return "2"
                ElseIf Q = (仮行要素.上と結合する = True And 仮行要素.下と結合する = False) Then
                    Return "3"
                Else
                    Return "0"
                End If
            Case 7
                If 仮行要素.名称と仕様を連結する Then
                    Return "1" '見合
                Else
                    Return ""
                End If


            Case 10
                If IsNothing(仮行要素._記号) Then
                    Return ""
                Else
                    Return 仮行要素._記号
                End If
            Case 11

                If IsNothing(仮行要素._名称) Then
                    Return ""
                Else
                    ' Total and N改計行 rows show the configured label, prefixed by the title symbol
                    ' and " . " when the node has one, instead of the stored name.
                    Select Case 仮行要素.パブ行属性
                        Case 宣言.行属性.L合計
                            If Me._タイトル記号 = "" Then
                                Return 引親父.アプリ設定.デフォ文字列_合計
                            Else
                                Return Me._タイトル記号 & " . " & 引親父.アプリ設定.デフォ文字列_合計
                            End If
                        Case 宣言.行属性.N改計行
                            If Me._タイトル記号 = "" Then
                                Return 引親父.アプリ設定.デフォ文字列_改め計
                            Else
                                Return Me._タイトル記号 & " . " & 引親父.アプリ設定.デフォ文字列_改め計
                            End If
                        Case Else
                            Return 仮行要素._名称
                    End Select
                End If

            Case 12
                If IsNothing(仮行要素._仕様) Then
                    Return ""
                Else
                    Return 仮行要素._仕様
                End If
            Case 列idx_単位0
                If IsNothing(仮行要素._単位(0)) Then
                    Return ""
                Else
                    Return 仮行要素._単位(0)
                End If
            Case 列idx_数量0
                If IsNothing(仮行要素._数量_表示用(0, 引親父)) Then
                    Return ""
                Else
                    Return 仮行要素._数量_表示用(0, 引親父)
                End If
            Case 15
                If IsNothing(仮行要素._単価_表示用(0, 引親父)) Then
                    Return ""
                Else
                    Return 仮行要素._単価_表示用(0, 引親父)
                End If
            Case 16
                If IsNothing(Me._セル金額_表示用(0, 引行, 引親父)) Then
                    Return ""
                Else
                    Return Me._セル金額_表示用(0, 引行, 引親父)
                End If
            Case 17
                If IsNothing(仮行要素._備考(0)) Then
                    Return ""
                Else
                    Return 仮行要素._備考(0)
                End If

            Case 列idx_単位1
                If IsNothing(仮行要素._単位(1)) Then
                    Return ""
                Else
                    Return 仮行要素._単位(1)
                End If
            Case 列idx_数量1
                If IsNothing(仮行要素._数量_表示用(1, 引親父)) Then
                    Return ""
                Else
                    Return 仮行要素._数量_表示用(1, 引親父)
                End If
            Case 20
                If IsNothing(仮行要素._単価_表示用(1, 引親父)) Then
                    Return ""
                Else
                    Return 仮行要素._単価_表示用(1, 引親父)
                End If
            Case 21
                If IsNothing(Me._セル金額_表示用(1, 引行, 引親父)) Then
                    Return ""
                Else
                    Return Me._セル金額_表示用(1, 引行, 引親父)
                End If
            Case 22
                If IsNothing(仮行要素._備考(1)) Then
                    Return ""
                Else
                    Return 仮行要素._備考(1)
                End If
            Case Else
                Return ""
        End Select
        Return ""
    End Function

#End Region

End Class
