' Holds a document as a flat list of ノードクラス entries linked by ノードID and 親ノードID, with a running
' counter that hands out each new ID, plus the settings and cover content that are serialized with
' it. Nodes are found by ID through linear scans, and the root is the node the constructor creates
' with ID 0 and parent -1. Fields marked NonSerialized are reset by 初期化ノンシリアライズ both in the
' constructor and before deserializing, so セット参照 has to run again after loading before any member
' that uses the screen. Sheet column numbers 10 to 22, page totals, rounding and node lists for a
' processing range are all derived from the settings and the node list.
Imports System.Runtime.Serialization

''' <summary>
''' Pairs a title with a node ID; unlike the classes below it carries no Serializable attribute.
''' </summary>
Public Class ノードアイテム
    Public タイトル As String
    Public ノードID As Integer
End Class

<Serializable()>
Public Class 親父クラス

    ''' <summary>
    ''' Next ID to hand out; it is only ever increased, so IDs of nodes removed in 保存前処理 are not
    ''' handed out again, and serializing it lets IDs keep counting after a reload.
    ''' </summary>
    Private プラ累計ノードID As Integer = 0              'SERIALIZE対象
    ''ノード一覧         
    '↓ノードの実体はココ！
    '↓新しいノードは必ずココに作成します
    Public ノード実体リスト As List(Of ノードクラス)       'SERIALIZE対象

    Public アプリ設定 As New アプリ帳票設定クラス     'SERIALIZE対象  
    Public ポプリ設定 As New ポプリ動作設定クラス     'SERIALIZE対象  
    ''' <summary>
    ''' Set from the screen's current node each time 保存前処理 runs.
    ''' </summary>
    Public 終了時ノードID As Integer = 0                 'SERIALIZE対象
    Public 表紙内容くん As New 表紙内容クラス           'SERIALIZE対象
    Public 改め計の桁数 As Integer = -3


    ''' <summary>
    ''' Swaps in fresh cover and settings objects first, so that when each node is passed to
    ''' 再配置_行数整理 it is handed this object with the new settings already in place.
    ''' </summary>
    Public Sub 設定初期化()
        表紙内容くん = New 表紙内容クラス()   '表紙クラス
        アプリ設定 = New アプリ帳票設定クラス()
        ポプリ設定 = New ポプリ動作設定クラス
        Me.頁行数変更各ノード行数更新()    ''★頁行数変更各ノード行数更新() SAVECHECK YOYAKU
    End Sub

    ''' <summary>
    ''' Calls 再配置_行数整理 on each node in list order, passing this object.
    ''' </summary>
    Public Sub 頁行数変更各ノード行数更新() 'SAVECHECK YOYAKU
        For Each ノード As ノードクラス In Me.ノード実体リスト
            ノード.再配置_行数整理(Me)        'SAVECHECK
        Next
    End Sub


    ''' <summary>
    ''' Turns a list of cell strings into one value. For a quantity column a single entry is picked
    ''' by the paste option, with commas removed, and kept only if 標準.判定_計算文字列です accepts it;
    ''' otherwise all non-empty entries are joined with CRLF and passed to 標準.文字列_最初の改行だけ残した文字列. A
    ''' null or empty list gives an empty string.
    ''' </summary>
    Public Function 合成文字列(文字列リスト As List(Of String), 数量列です As Boolean) As String

        If IsNothing(文字列リスト) Then
            Return ""
        End If

        Dim 文字列リスト数 As Integer = 文字列リスト.Count
        If 文字列リスト数 = 0 Then
            Return ""
        End If

        Dim 複数行確定文字列 As String = ""
        Dim 仮文字列 As String

        ' Example with 上優先 and entries {"", "1,200", "x"}: index 0 is skipped, index 1 becomes
        ' "1200" and is returned if the check accepts it, else the search moves on to "x".
        If 数量列です Then
            Select Case Me.ポプリ設定.オプション貼付_貼付フラグ
                Case 宣言.オプション貼付_行設定.上優先
                    For xIdx As Integer = 0 To 文字列リスト数 - 1
                        仮文字列 = 文字列リスト(xIdx)
                        ' Commas are stripped before the empty test here, so an entry made only of
                        ' commas is skipped.
                        If IsNothing(仮文字列) Then Continue For
                        仮文字列 = 仮文字列.Replace(",", "")
                        If 仮文字列 <> "" Then
                            If 標準.判定_計算文字列です(仮文字列) Then
                                Return 仮文字列
                            End If
                        End If
                    Next
                    Return ""
                Case 宣言.オプション貼付_行設定.下優先
                    For xIdx As Integer = 文字列リスト数 - 1 To 0 Step -1
                        仮文字列 = 文字列リスト(xIdx)
                        If IsNothing(仮文字列) Then Continue For
                        ' Unlike 上優先, the empty test runs before commas are stripped, so an entry
                        ' made only of commas reaches the check as an empty string.
                        If 仮文字列 <> "" Then
                            仮文字列 = 仮文字列.Replace(",", "")
                            If 標準.判定_計算文字列です(仮文字列) Then
                                Return 仮文字列
                            End If
                        End If
                    Next
                    Return ""
                Case 宣言.オプション貼付_行設定.行指定
                    ' The configured index is compared only with the count; an index at or past it
                    ' gives an empty string.
                    If Me.ポプリ設定.オプション貼付_貼付指定行idx >= 文字列リスト数 Then Return ""
                    仮文字列 = 文字列リスト(Me.ポプリ設定.オプション貼付_貼付指定行idx)
                    If IsNothing(仮文字列) Then Return ""
                    仮文字列 = 仮文字列.Replace(",", "")
                    If 標準.判定_計算文字列です(仮文字列) Then
                        Return 仮文字列
                    Else
                        Return ""
                    End If
            End Select
        Else
            For xIdx As Integer = 0 To 文字列リスト数 - 1
                仮文字列 = 文字列リスト(xIdx)
                ' Null and empty entries are both skipped, as Visual Basic compares a null String
                ' equal to "". Example: {"a", "", "b"} joins to "a", CRLF, "b" before the final
                ' call.
                If 仮文字列 <> "" Then
                    If 複数行確定文字列 = "" Then
                        複数行確定文字列 = 仮文字列
                    Else
                        複数行確定文字列 = 複数行確定文字列 & vbCrLf & 仮文字列
                    End If
                End If
            Next
            複数行確定文字列 = 標準.文字列_最初の改行だけ残した文字列(複数行確定文字列)

            Return 複数行確定文字列
        End If

        ' Reached only when the paste option matches none of the three cases, and the string is
        ' still empty then.
        Return 複数行確定文字列
    End Function


    ''' <summary>
    ''' 初期化ノンシリアライズ resets the name, folder, edit flag and clipboard cells below, while the screen
    ''' and 安藤里道クラス references stay empty until セット参照 runs.
    ''' </summary>
    <NonSerialized()>
    Public 現在ファイル名 As String
    <NonSerialized()>
    Public 現在フォルダフルパス As String
    <NonSerialized()>
    Private 参画面 As _表画面クラス
    <NonSerialized()>
    Public 参安藤さん As 安藤里道クラス
    <NonSerialized()>
    Public 編集されました As Boolean
    <NonSerialized()>
    Public パブ_クリップボードセル文字列(,) As String

    Public ReadOnly Property 現在ファイルフルパス As String
        Get
            ' Kept as written, so the file saved is the one opened on a case-sensitive file system.
            ' With an empty folder this is just the file name.
            Return System.IO.Path.Combine(Me.現在フォルダフルパス, Me.現在ファイル名)
        End Get
    End Property

    ''' <summary>
    ''' Default indexed property, so writing obj(id) tells whether any node has that ID; every call
    ''' scans the whole list.
    ''' </summary>
    Default Public ReadOnly Property 指定ノードidありました(ByVal 指定ノードid As Integer) As Boolean
        Get
            For Each ノード As ノードクラス In Me.ノード実体リスト
                If ノード.ノードID = 指定ノードid Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property
    ''' <summary>
    ''' True as soon as any node's 子明細出力設定 is 別紙明細.
    ''' </summary>
    Public ReadOnly Property 別紙明細あります As Boolean
        Get
            For Each ノード As ノードクラス In Me.ノード実体リスト
                If ノード.子明細出力設定 = 宣言.子明細出力設定.別紙明細 Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property

    ''' <summary>
    ''' With the 数量左です setting at -1 quantity takes column 13 and unit 14; at 0 they swap. Any other
    ''' value falls out of the Select and returns the Integer default 0.
    ''' </summary>
    Public ReadOnly Property _単位列0 As Integer
        Get
            Select Case Me.アプリ設定.帳票設定_レイアウト_項目並び順_数量左です
                Case -1
                    Return 14
                Case 0
                    Return 13
            End Select
        End Get
    End Property
    Public ReadOnly Property _数量列0 As Integer
        Get
            Select Case Me.アプリ設定.帳票設定_レイアウト_項目並び順_数量左です
                Case -1
                    Return 13
                Case 0
                    Return 14
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Same swap for the second pair of columns, 18 and 19.
    ''' </summary>
    Public ReadOnly Property _単位列1 As Integer
        Get
            Select Case Me.アプリ設定.帳票設定_レイアウト_項目並び順_数量左です
                Case -1
                    Return 19
                Case 0
                    Return 18
            End Select
        End Get
    End Property
    Public ReadOnly Property _数量列1 As Integer
        Get
            Select Case Me.アプリ設定.帳票設定_レイアウト_項目並び順_数量左です
                Case -1
                    Return 18
                Case 0
                    Return 19
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Maps a column kind to its sheet column; only the unit and quantity columns depend on the
    ''' setting. Example: with the setting at -1, 数量0 gives 13 and 単位0 gives 14. Unknown kinds give
    ''' 10, the same as 記号.
    ''' </summary>
    Public ReadOnly Property 列種別_から_列番号取得(ByVal 引列種別 As Integer) As Integer
        Get
            Dim 単位列0idx As Integer = Me._単位列0
            Dim 数量列0idx As Integer = Me._数量列0
            Dim 単位列1idx As Integer = Me._単位列1
            Dim 数量列1idx As Integer = Me._数量列1

            Select Case 引列種別
                Case 宣言.列種別.記号
                    Return 10
                Case 宣言.列種別.名称
                    Return 11
                Case 宣言.列種別.仕様 : Return 12
                Case 宣言.列種別.単位0 : Return 単位列0idx
                Case 宣言.列種別.数量0 : Return 数量列0idx
                Case 宣言.列種別.単価0 : Return 15
                Case 宣言.列種別.金額0 : Return 16
                Case 宣言.列種別.備考0 : Return 17
                Case 宣言.列種別.単位1 : Return 単位列1idx
                Case 宣言.列種別.数量1 : Return 数量列1idx
                Case 宣言.列種別.単価1 : Return 20
                Case 宣言.列種別.金額1 : Return 21
                Case 宣言.列種別.備考1 : Return 22
            End Select
            Return 10
        End Get
    End Property

    ''' <summary>
    ''' Reverse of 列種別_から_列番号取得. When the setting is neither -1 nor 0, all four variable indexes are
    ''' 0, so columns 13, 14, 18 and 19 fall through to 記号, as does any number outside 10 to 22.
    ''' </summary>
    Public ReadOnly Property 列番号_から_列種別取得(ByVal 引列10から22 As Integer) As 宣言.列種別
        Get
            Dim 単位列0idx As Integer = Me._単位列0
            Dim 数量列0idx As Integer = Me._数量列0
            Dim 単位列1idx As Integer = Me._単位列1
            Dim 数量列1idx As Integer = Me._数量列1

            Select Case 引列10から22
                Case 10 : Return 宣言.列種別.記号
                Case 11 : Return 宣言.列種別.名称
                Case 12 : Return 宣言.列種別.仕様
                Case 単位列0idx : Return 宣言.列種別.単位0
                Case 数量列0idx : Return 宣言.列種別.数量0
                Case 15 : Return 宣言.列種別.単価0
                Case 16 : Return 宣言.列種別.金額0
                Case 17 : Return 宣言.列種別.備考0
                Case 単位列1idx : Return 宣言.列種別.単位1
                Case 数量列1idx : Return 宣言.列種別.数量1
                Case 20 : Return 宣言.列種別.単価1
                Case 21 : Return 宣言.列種別.金額1
                Case 22 : Return 宣言.列種別.備考1
            End Select
            Return 宣言.列種別.記号
        End Get
    End Property

    ''' <summary>
    ''' Sums 頁数_現在行要素数による over the nodes in the given order; an empty list gives 0.
    ''' </summary>
    Public ReadOnly Property 全頁数(ByVal ノード順リスト As List(Of ノードクラス)) As Integer
        Get
            Dim 総頁数 As Integer
            For Each 明細ノード As ノードクラス In ノード順リスト
                総頁数 = 総頁数 + 明細ノード.頁数_現在行要素数による(Me)
            Next
            Return 総頁数
        End Get
    End Property

    ''' <summary>
    ''' Counts the pages before the node at the given position by summing entries 0 to idx-1.
    ''' Example: pages {2, 3, 1} and idx 2 give 5.
    ''' </summary>
    Public ReadOnly Property 指定ノードの累積頁数(ByVal ノード順リスト As List(Of ノードクラス), ByVal 指定ノード順idx As Integer) As Integer
        Get
            Dim 指定頁数 As Integer = 0
            If 指定ノード順idx = 0 Then
                Return 0
            Else
                For xIdx As Integer = 0 To 指定ノード順idx - 1
                    指定頁数 = 指定頁数 + ノード順リスト(xIdx).頁数_現在行要素数による(Me)
                Next
            End If
            Return 指定頁数
        End Get
    End Property

    ''' <summary>
    ''' The fixed default name needs the combined path to be empty, meaning folder and file name are
    ''' both empty; after 初期化ノンシリアライズ the file name is 無題 plus the extension, so the path branch is
    ''' taken.
    ''' </summary>
    Public ReadOnly Property ファイル名拡張子付() As String
        Get
            If Me.現在ファイルフルパス = "" Then
                Return "新しい見積書" & 宣言.拡張子_親父
            Else
                Return 標準.文字列_拡張子有りファイル名(Me.現在ファイルフルパス)
            End If
        End Get
    End Property
    Public ReadOnly Property ファイル名拡張子なし() As String
        Get
            If Me.現在ファイルフルパス = "" Then
                Return "新しい見積書"
            Else
                Return 標準.文字列_拡張子抜きファイル名(Me.現在ファイルフルパス)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing when no node matches, so callers that chain a call on the result need the ID
    ''' to exist.
    ''' </summary>
    Public Function 指定ノード(ByVal 引ノードID As Integer) As ノードクラス
        For Each ノード As ノードクラス In ノード実体リスト
            If ノード.ノードID = 引ノードID Then Return ノード
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Pastes a deep copy of 次ノード as a child of 引今ノード: the copy takes the next counter ID, the
    ''' pasted row is pointed at that ID, and the copy joins the list. Each G親行 or H代価行 row of the
    ''' copy with a child ID is then matched in 引リスト and that node is pasted the same way under the
    ''' copy, so the whole subtree gets fresh IDs. Always returns -1.
    ''' </summary>
    Public Function 行コマンド_親行貼付_データ挿入_親父内でノードidx付与(ByRef 引リスト As List(Of ノードクラス), ByRef 引今ノード As ノードクラス, ByRef 次ノード As ノードクラス, ByRef 引次ノードの行要素 As 行要素クラス) As Integer
        Debug.Print("▼行コマンド_親行貼付_データ挿入_親父内でノードidx付与")

        Dim 新ノード As ノードクラス = 拡張.深コピ(次ノード)
        引次ノードの行要素.子明細ID = プラ累計ノードID
        新ノード.ノードID = プラ累計ノードID
        新ノード.親ノードID = 引今ノード.ノードID
        ノード実体リスト.Add(新ノード)
        プラ累計ノードID += 1

        Dim 最大行idx As Integer = 新ノード.最大行idx

        ' Rows are read from the copy, so the IDs written by the nested call land in the copy and
        ' leave the source node unchanged.
        For xIdx As Integer = 0 To 最大行idx
            Dim 行要素 As 行要素クラス = 新ノード.行要素リスト(xIdx)
            Dim 行属性 As 宣言.行属性 = 行要素.パブ行属性

            Select Case 行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    ' IDs of 0 or less are not followed; 0 is the root's ID.
                    If 行要素.子明細ID > 0 Then
                        For Each ノード As ノードクラス In 引リスト
                            If ノード.ノードID = 行要素.子明細ID Then
                                行コマンド_親行貼付_データ挿入_親父内でノードidx付与(引リスト, 新ノード, ノード, 行要素)
                            End If
                        Next
                    End If
                Case Else
                    Continue For
            End Select
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The new node is passed to 再配置_行数整理 before it joins the list and before the counter moves.
    ''' The constructor calls this with parent -1 while the counter is 0, which gives the root ID 0.
    ''' </summary>
    Public Function 子ノード追加_ID付与(ByVal 引親ノードID As Integer) As ノードクラス
        Dim 新ノード As New ノードクラス(プラ累計ノードID, 引親ノードID, Me)
        新ノード.再配置_行数整理(Me)
        ノード実体リスト.Add(新ノード)
        プラ累計ノードID = プラ累計ノードID + 1
        Return 新ノード
    End Function

    ''' <summary>
    ''' Starts from the node with ID 0 and passes the detail number 0 to 3 on to it.
    ''' </summary>
    Public ReadOnly Property あれば改め計_フル計算ではない_総合計(ByVal 明細番号0から3 As Integer) As Long
        Get
            Return 指定ノード(0)._ノード合計_フル計算ではない(明細番号0から3, Me)    'トップから見て
        End Get
    End Property

    Public Function 起動時処理合計フル更新(ByVal 明細番号0から3 As Integer) As Long
        ' Reaches the root by list position 0 rather than by ID; the two agree while the root
        ' stays first in the list.
        Return Me.ノード実体リスト(0).起動時処理_合計フル更新(明細番号0から3, Me)    'トップから見て
    End Function

    ''' <summary>
    ''' Records the screen's current node, lets the screen run its pre-close step, flags every node,
    ''' runs 要否チェック from the first node in the list, and removes every node still flagged
    ''' afterwards. Needs セット参照 to have run.
    ''' </summary>
    Public Sub 保存前処理()
        終了時ノードID = 参画面.現在ノードID
        参画面.ノード開閉_閉じる前処理()       ''未閉じノードを閉じる
        ' Only nodes whose flag is cleared during 要否チェック survive the removal loop below.
        For Each ノード As ノードクラス In Me.ノード実体リスト
            ノード.プラ_削除する = True
        Next
        Me.ノード実体リスト(0).要否チェック(Me)
        ' Walking backwards means a removal only shifts entries that were already visited.
        For xIdx As Integer = (Me.ノード実体リスト.Count - 1) To 0 Step -1
            Dim ノード As ノードクラス = Me.ノード実体リスト(xIdx)
            If ノード.プラ_削除する Then
                Me.ノード実体リスト.Remove(ノード)     '★↑の中で作った子ノードはここで除外 要否チェック() SAVECHECK +y
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restores the references the serializer skips; 保存前処理, 安藤里道実行 and the current-node ranges
    ''' depend on it.
    ''' </summary>
    Public Sub セット参照(ByRef 引画面 As _表画面クラス, 引安藤さん As 安藤里道クラス)
        参画面 = 引画面
        参安藤さん = 引安藤さん
    End Sub
    Public Sub 安藤初期化()
        参安藤さん.初期化()
    End Sub

    ''' <summary>
    ''' Sets an untitled state; the screen and 安藤里道クラス references are left as they are.
    ''' </summary>
    Public Sub 初期化ノンシリアライズ()
        現在ファイル名 = "無題" & 宣言.拡張子_親父
        現在フォルダフルパス = ""
        編集されました = False
        パブ_クリップボードセル文字列 = Nothing
    End Sub

    ''' <summary>
    ''' Runs before field values are restored, so a loaded object starts with the same untitled
    ''' defaults as a new one.
    ''' </summary>
    <OnDeserializing()>
    Friend Sub OnDeserializingMethod(ByVal context As StreamingContext)
        初期化ノンシリアライズ()
    End Sub

    ''' <summary>
    ''' The list has to exist before 子ノード追加_ID付与 adds the root; ポプリ設定 and 表紙内容くん are already set by
    ''' their field initializers when the root is laid out.
    ''' </summary>
    Public Sub New()
        アプリ設定 = New アプリ帳票設定クラス()
        ノード実体リスト = New List(Of ノードクラス)      'ノード一覧         '新しいノードは必ずココに作成します

        子ノード追加_ID付与(-1)     '//"LEVEL0"                'ノード内容を作成します        '★実存（親ノード_idx = Nothing）
        初期化ノンシリアライズ()


        編集されました = False
    End Sub

    Public Function リスト取得_指定ノード以下ノードリスト_エクセル(引ノードID As Integer) As List(Of ノードクラス)
        Dim 返送 As New List(Of ノードクラス)
        Dim ノードidリスト As New List(Of Integer)
        ' The node fills a list of IDs through セット以下ノードリスト_エクセル, and each ID is then turned back
        ' into its node by linear lookup, keeping that order.
        Me.指定ノード(引ノードID).セット以下ノードリスト_エクセル(ノードidリスト, Me)

        For Each ノードid As Integer In ノードidリスト
            返送.Add(Me.指定ノード(ノードid))
        Next
        Return 返送
    End Function

    Public Function リスト取得_指定ノード以下ノードリスト(引ノードID As Integer, ByVal 印刷中です As Boolean, ByVal 別紙の処理 As 宣言.別紙明細は) As List(Of ノードクラス)
        Dim 返送 As New List(Of ノードクラス)
        Dim ノードidリスト As New List(Of Integer)
        ' Same as the Excel variant, but the print flag and the 別紙 option are passed on to
        ' セット以下ノードリスト.
        Me.指定ノード(引ノードID).セット以下ノードリスト(ノードidリスト, Me, 印刷中です, 別紙の処理)

        For Each ノードid As Integer In ノードidリスト
            返送.Add(Me.指定ノード(ノードid))
        Next
        Return 返送
    End Function

    ''' <summary>
    ''' Replaces the entry with the same ID in place, so list order is kept, with a copy, so later
    ''' edits leave the kept entry as it was. The screen is refreshed even when no entry matched.
    ''' Always returns True.
    ''' </summary>
    Public Function 安藤里道実行(ByRef 引安藤 As 安藤里道構造体) As Boolean
        '安藤里道命令
        For xIdx As Integer = 0 To ノード実体リスト.Count - 1
            If ノード実体リスト(xIdx).ノードID = 引安藤.ノード.ノードID Then
                ノード実体リスト(xIdx) = 拡張.深コピ(Of ノードクラス)(引安藤.ノード)
            End If
        Next
        Me.参画面.安藤里道実行_表処理(引安藤.ノード.ノードID)
        Return True
    End Function


    ''' <summary>
    ''' Rounds to a whole number by the configured method; a method outside the four cases falls out
    ''' of the Select and returns 0.
    ''' </summary>
    Public Function 整数丸め(ByVal 数値 As Decimal) As Decimal
        Select Case Me.ポプリ設定.計算設定_丸め方法
            Case 宣言.四則演算.偶数丸め
                Return 宣言.丸め_偶数丸め(数値, 0) '☆
            Case 宣言.四則演算.四捨五入
                Return 宣言.丸め_四捨五入(数値, 0)
            Case 宣言.四則演算.切り捨て
                Return 宣言.丸め_切り捨て(数値, 0)
            Case 宣言.四則演算.切り上げ
                Return 宣言.丸め_切り上げ(数値, 0)
        End Select
    End Function
    ''' <summary>
    ''' Same choice of method, but keeps 3 decimal places.
    ''' </summary>
    Public Function 小数丸め(ByVal 数値 As Decimal) As Decimal
        Select Case Me.ポプリ設定.計算設定_丸め方法
            Case 宣言.四則演算.偶数丸め
                Return 宣言.丸め_偶数丸め(数値, 3) '☆
            Case 宣言.四則演算.四捨五入
                Return 宣言.丸め_四捨五入(数値, 3)
            Case 宣言.四則演算.切り捨て
                Return 宣言.丸め_切り捨て(数値, 3)
            Case 宣言.四則演算.切り上げ
                Return 宣言.丸め_切り上げ(数値, 3)
        End Select
    End Function

    Public Function リスト取得_指定ノード以下ノードIDリスト(ByVal トップノードID As Integer) As List(Of Integer)
        Dim 返送 As New List(Of Integer)

        ' The print flag is off and 通常と別紙全部 is passed, so the ID list is not narrowed by those
        ' options.
        Me.指定ノード(トップノードID).セット以下ノードリスト(返送, Me, False, 宣言.別紙明細は.通常と別紙全部)
        Return 返送
    End Function

    Public Function リスト取得_指定範囲ノードIDリスト(ByVal 仮処理範囲 As 宣言.処理範囲) As List(Of Integer)
        Dim 返送 As List(Of Integer)
        Dim 開始ID As Integer
        ' All from root ID 0, from the screen's current node, or for any other value only the
        ' current node; the last two need セット参照.
        Select Case 仮処理範囲
            Case 宣言.処理範囲.最上位以下全て
                返送 = Me.リスト取得_指定ノード以下ノードIDリスト(0)
            Case 宣言.処理範囲.現在明細以下
                開始ID = 参画面.現在ノードID
                返送 = Me.リスト取得_指定ノード以下ノードIDリスト(開始ID)
            Case Else
                返送 = New List(Of Integer)
                開始ID = 参画面.現在ノードID
                返送.Add(開始ID)
        End Select
        Return 返送
    End Function

    ''' <summary>
    ''' Runs 再配置 on each node of the chosen range, in the order the ID list gives.
    ''' </summary>
    Public Sub 再配置実行(ByVal 仮処理範囲 As 宣言.処理範囲)
        Dim 再配置ノードリスト As List(Of Integer) = Me.リスト取得_指定範囲ノードIDリスト(仮処理範囲)
        For Each ノードID As Integer In 再配置ノードリスト
            Me.指定ノード(ノードID).再配置(Me)
        Next
    End Sub


    ''***************************************************************************************************************************************************************************
    ''***************************************************************************************************************************************************************************
    ''****************印刷用リスト:明細リスト中の子以下全取得***************************************************************
    ''**************************************************************************************************

    Public Function 対象ノード順リスト(ByVal 引現在ノードID As Integer, ByVal 別紙の処理 As 宣言.別紙明細は, ByVal 処理範囲 As 宣言.処理範囲, ByVal 印刷中です As Boolean) As List(Of ノードクラス)
        ' Like リスト取得_指定範囲ノードIDリスト but with nodes, and the current node comes from the argument
        ' rather than the screen; a range outside the three cases gives an empty list.
        Dim 返送 As New List(Of ノードクラス)

        Select Case 処理範囲
            Case 宣言.処理範囲.最上位以下全て
                返送 = Me.リスト取得_指定ノード以下ノードリスト(0, 印刷中です, 別紙の処理)
            Case 宣言.処理範囲.現在明細以下
                返送 = Me.リスト取得_指定ノード以下ノードリスト(引現在ノードID, 印刷中です, 別紙の処理)
            Case 宣言.処理範囲.現在明細のみ
                返送.Add(Me.指定ノード(引現在ノードID))
        End Select
        Return 返送
    End Function

    Public Function 対象ノード順リスト_エクセル(ByVal 引現在ノードID As Integer, ByVal 処理範囲 As 宣言.処理範囲) As List(Of ノードクラス)
        Dim 返送 As New List(Of ノードクラス)

        ' Only two ranges are handled here; 現在明細のみ and any other value give an empty list.
        Select Case 処理範囲
            Case 宣言.処理範囲.最上位以下全て
                返送 = Me.リスト取得_指定ノード以下ノードリスト_エクセル(0)
            Case 宣言.処理範囲.現在明細以下
                返送 = Me.リスト取得_指定ノード以下ノードリスト_エクセル(引現在ノードID)
        End Select
        Return 返送
    End Function
End Class


''' <summary>
''' Holds a row together with a node list and is marked Serializable like 親父クラス.
''' </summary>
<Serializable()>
Public Class 親行クリップボードクラス         '//""行クラス2（親）"
    Public トップ行要素 As 行要素クラス
    Public ノードリスト As List(Of ノードクラス)
End Class
