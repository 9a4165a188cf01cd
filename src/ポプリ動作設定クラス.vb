' Holds the application's user settings as one binary-serializable object: recent files, display
' sizes, behavior flags, rounding and rate values, the paste column mapping and output options.
' New builds the default sticky-note and unit lists and then runs 初期化ノンシリアライズ. Deserialization
' skips both the constructor and the field initializers, so OnDeserializingMethod runs that same
' method first. This gives the non-serialized and optional fields their defaults before the stored
' values overwrite the rest.
Imports System.Runtime.Serialization
<Serializable()> Public Class ポプリ動作設定クラス

    ''' <summary>
    ''' Newest path at index 0; 最近使ったファイルパス追加 removes at most one entry past 20 per call.
    ''' </summary>
    Public 最近使ったファイルリスト As New List(Of String)
    Public バックアップする_起動時 As Boolean = True
    Public バックアップする_出力時 As Boolean = True
    '文字列貼付け用構造体
    Public フラグ_オプション貼付使ったことある As Boolean = False
    '画面表示
    Public 画面表示_カラフルモードにする As Boolean = False
    Public 画面表示_詳細ツールバー表示する As Boolean = False
    Public 画面表示_予算欄を表示する As Boolean = False
    Public 画面表示_ふせん行高 As Integer = 25
    Public 画面表示_ノード行高 As Integer = 25
    Public 画面表示_ノード文字高さ As Decimal = 12
    Public 画面表示_ノードタブ文字高さ As Decimal = 12
    Public 画面表示_階層パネル表示数_左 As Integer = 0 '0は表示しない
    Public 画面表示_階層パネル表示数_上 As Integer = 0 '0は表示しない

    Public 画面設定_単位マスター行高 As Integer = 30
    Public 画面設定_単位マスター列幅 As Integer = 30

    Public 画面設定_予算金額も表示する As Integer = 0
    '動作設定
    Public 動作設定_最上位は並べ替えない As Boolean = False
    Public 動作設定_IME自動切替します As Boolean = True
    Public 動作設定_右移動します As Boolean = False
    Public 動作設定_連動設定_入力 As 連動入力 = 連動入力.連動なし
    Public 動作設定_連動設定_タイトル行 As 連動項目_タイトル行上下ノード = 連動項目_タイトル行上下ノード.記号名称
    '計算設定
    Public 計算設定_丸め方法 As 四則演算 = 四則演算.偶数丸め
    '掛率設定
    Public 掛率設定_N1 As Decimal = 0.0
    Public 掛率設定_N10 As Decimal = 0.0
    Public 掛率設定_N100 As Decimal = 0.0
    Public 掛率設定_N1000 As Decimal = 1.0
    Public 掛率設定_N10000 As Decimal = 2.0
    Public 掛率設定_比率 As Decimal = 100.0
    Public 掛率設定_方向 As 掛率処理方向 = 掛率処理方向.左から左
    '文字列貼付け用構造体
    Public 文字列リスト_ふせん As List(Of String)
    Public 文字列リスト_単位マスター As New List(Of String)
    ''' <summary>
    ''' Column positions read by option paste; the defaults map the eight fields to columns 0
    ''' through 7 in order.
    ''' </summary>
    Public オプション貼付_記号idx As Integer = 0
    Public オプション貼付_名称idx As Integer = 1
    Public オプション貼付_仕様idx As Integer = 2
    Public オプション貼付_数量idx As Integer = 3
    Public オプション貼付_単位idx As Integer = 4
    Public オプション貼付_単価idx As Integer = 5
    Public オプション貼付_金額idx As Integer = 6
    Public オプション貼付_備考idx As Integer = 7
    Public オプション貼付_貼付行数 As Integer = 1
    Public オプション貼付_貼付フラグ As オプション貼付_行設定 = オプション貼付_行設定.上優先
    Public オプション貼付_貼付指定行idx As Integer = 1
    '出力設定

    Public 出力設定_ページ数記載する As Boolean = True
    Public 出力設定_別紙明細出力場所 As 別紙明細出力場所 = 別紙明細出力場所.最後
    Public 出力設定_ゼロ明細 As ゼロ明細は = ゼロ明細は.明細あれば出力

    ''' <summary>
    ''' Boolean fields set from 0 or 1 convert to False and True.
    ''' </summary>
    Public 出力設定_フォルダ開く As Boolean = 0
    Public 出力設定_A4です As Boolean = True
    Public 出力設定_自動縮小する As Boolean = True
    Public 出力設定_エクセル内容 As エクセル出力内容 = エクセル出力内容.見積
    Public 出力設定_エクセル保護する As エクセルシート保護 = エクセルシート保護.シート保護しない
    Public 出力設定_エクセル保護解除着色する As エクセルシート保護 = エクセルシート保護.選択ロック解除範囲を着色
    Public 出力設定_エクセル出力範囲 As 処理範囲 = 処理範囲.現在明細以下

    ''' <summary>
    ''' Not written to the stream; 初期化ノンシリアライズ resets these on both construction and
    ''' deserialization.
    ''' </summary>
    <NonSerialized()> Public 出力設定_初期値 As Integer
    <NonSerialized()> Public 出力設定_初期値_別紙明細 As Integer
    <NonSerialized()> Public 出力設定_出力範囲 As 処理範囲 = 処理範囲.現在明細のみ

    ''' <summary>
    ''' Marked optional so stored data written without these fields still loads, keeping the values
    ''' set during OnDeserializing.
    ''' </summary>
    <OptionalField()> Public 判定_無保存警告する As Boolean = 1 'true

    <OptionalField()> Public 動作設定_自動保存する As Boolean = 1 'true
    <OptionalField()> Public 動作設定_自動保存間隔 As Integer = 10
    <OptionalField()> Public 初回起動です As Boolean = True

    ''' <summary>
    ''' 使ったファイルパスを追加する
    ''' </summary>
    ''' <param name="ファイルフルパス"></param>
    Public Sub 最近使ったファイルパス追加(ファイルフルパス As String)
        If 最近使ったファイルリスト.Count > 0 Then
            ' Walks backward so RemoveAt does not shift entries not yet visited; every entry that
            ' 判定ファイルパス比較 matches is dropped, so the path appears only once after the insert.
            For i As Integer = 最近使ったファイルリスト.Count - 1 To 0 Step -1
                If 判定ファイルパス比較(最近使ったファイルリスト(i), ファイルフルパス) Then
                    最近使ったファイルリスト.RemoveAt(i)
                End If
            Next
        End If
        最近使ったファイルリスト.Insert(0, ファイルフルパス)
        ' Trimming one entry is enough to hold the cap because each call adds one: 20 entries plus
        ' an unseen path gives 21, and the oldest is removed.
        If 最近使ったファイルリスト.Count > 20 Then
            最近使ったファイルリスト.RemoveAt(最近使ったファイルリスト.Count - 1)
        End If
    End Sub

    Public Sub 初期化ノンシリアライズ()
        初回起動です = True
        出力設定_初期値 = 0
        出力設定_初期値_別紙明細 = 0
        出力設定_出力範囲 = 処理範囲.現在明細のみ
        判定_無保存警告する = True
        動作設定_自動保存する = True
        ' During deserialization no initializer has run, so the interval is 0 here and becomes 10
        ' unless the stream holds a stored value; on construction it raises values below 10 to 10.
        If 動作設定_自動保存間隔 < 10 Then 動作設定_自動保存間隔 = 10
    End Sub
    ''' <summary>
    ''' Runs before any field values are read from the stream.
    ''' </summary>
    <OnDeserializing()> Friend Sub OnDeserializingMethod(ByVal context As StreamingContext)
        初期化ノンシリアライズ()
    End Sub

    Public Sub New()
        ふせんマスター初期化()
        単位マスター初期化()
        初期化ノンシリアライズ()
    End Sub
    Public Function ふせんデータテーブル() As DataTable
        Dim DT As New DataTable
        Dim DCx As DataColumn

        For ix = 0 To 9
            ' The Integer index is converted to the column name, giving columns named 0 to 9.
            DCx = New DataColumn(ix, GetType(System.String))
            DT.Columns.Add(DCx)
        Next

        For iy = 0 To 9
            Dim DR = DT.NewRow()
            DT.Rows.Add(DR)
            For ix = 0 To 9
                ' Row-major index into the list, so row 1, column 3 reads entry 13. The nine
                ' default entries fill row 0 except column 9, and cells past the list end stay
                ' empty.
                Dim iz = iy * 10 + ix
                If iz < 文字列リスト_ふせん.Count Then
                    DT.Rows(iy)(ix) = 文字列リスト_ふせん(iz)
                End If
            Next
        Next
        Return DT
    End Function
    ''' <summary>
    ''' Replaces the list, discarding any sticky-note texts it held before.
    ''' </summary>
    Public Sub ふせんマスター初期化()
        文字列リスト_ふせん = New List(Of String)
        文字列リスト_ふせん.Add("ふせんなし")
        文字列リスト_ふせん.Add("要再確認")
        文字列リスト_ふせん.Add("保留")
        文字列リスト_ふせん.Add("要確認")
        文字列リスト_ふせん.Add("見積待ち")
        文字列リスト_ふせん.Add("未手配")
        文字列リスト_ふせん.Add("メモ６")
        文字列リスト_ふせん.Add("メモ７")
        文字列リスト_ふせん.Add("メモ８")
    End Sub

    ''' <summary>
    ''' Appends to the existing list instead of replacing it; the defaults give 50 named or blank
    ''' entries followed by 50 more blanks, 100 in all.
    ''' </summary>
    Public Sub 単位マスター初期化()
        文字列リスト_単位マスター.Add("式")
        文字列リスト_単位マスター.Add("m")
        文字列リスト_単位マスター.Add("m2")
        文字列リスト_単位マスター.Add("m3")
        文字列リスト_単位マスター.Add("t")
        文字列リスト_単位マスター.Add("kg")
        文字列リスト_単位マスター.Add("g")
        文字列リスト_単位マスター.Add("ヶ所")
        文字列リスト_単位マスター.Add("箇所")
        文字列リスト_単位マスター.Add("本")
        文字列リスト_単位マスター.Add("組")
        文字列リスト_単位マスター.Add("台")
        文字列リスト_単位マスター.Add("室")
        文字列リスト_単位マスター.Add("戸")
        文字列リスト_単位マスター.Add("個")
        文字列リスト_単位マスター.Add("枚")
        文字列リスト_単位マスター.Add("対")
        文字列リスト_単位マスター.Add("台")
        文字列リスト_単位マスター.Add("基")
        文字列リスト_単位マスター.Add("回")
        文字列リスト_単位マスター.Add("件")
        文字列リスト_単位マスター.Add("ｾｯﾄ")
        文字列リスト_単位マスター.Add("株")
        文字列リスト_単位マスター.Add("棟")
        文字列リスト_単位マスター.Add("帖")
        文字列リスト_単位マスター.Add("袋")
        文字列リスト_単位マスター.Add("面")
        文字列リスト_単位マスター.Add("ﾕﾆｯﾄ")
        文字列リスト_単位マスター.Add("巻")
        文字列リスト_単位マスター.Add("缶")
        文字列リスト_単位マスター.Add("箱")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("時間")
        文字列リスト_単位マスター.Add("年")
        文字列リスト_単位マスター.Add("日")
        文字列リスト_単位マスター.Add("月")
        文字列リスト_単位マスター.Add("人")
        文字列リスト_単位マスター.Add("人日")
        文字列リスト_単位マスター.Add("人月")
        文字列リスト_単位マスター.Add("人工")
        文字列リスト_単位マスター.Add("")
        文字列リスト_単位マスター.Add("")
        For ix = 1 To 50
            文字列リスト_単位マスター.Add("")
        Next

    End Sub
End Class
