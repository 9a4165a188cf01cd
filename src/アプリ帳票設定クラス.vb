' Holds the screen and print layout settings for an itemized sheet as public fields with defaults:
' column widths, row heights, margins, rule weights, header options, title strings and font
' choices. Read-only properties derive values from those fields on every read. Some build new Font
' objects from the chosen font number and size. Others sum print widths left to right to give each
' column's left edge, or express each width as a percentage of the total width. 出力対象 and
' 帳票設定_レイアウト_項目並び順_数量左です decide which widths enter those sums, so changing either one moves every
' dependent position and ratio.
Imports MituMori.宣言
<System.Serializable()> _
Public Class アプリ帳票設定クラス
    ''' <summary>
    ''' Chooses which width set the layout sums use: 見 and 予 count the eight columns once, while 見予
    ''' appends a second copy of 単位 through 備考 after the first set.
    ''' </summary>
    Public 出力設定_出力対象 As 宣言.出力対象 = 宣言.出力対象.見
    Public デフォ文字列_合計 As String = "合　　　　　計"
    Public デフォ文字列_小計 As String = "小　　　　　計"
    Public デフォ文字列_小小計 As String = "小　　々　　計"
    Public デフォ文字列_中計 As String = "中　　　　　計"
    Public デフォ文字列_消費税 As String = "消　　費　　税"
    Public デフォ文字列_改め計 As String = "改　　　　　計"

    ''' <summary>
    ''' Multiplies the detail-row height in レイアウトタテ合計 and レイアウトタテ合計P, so with the defaults the
    ''' screen height is 35 + 35 * 20 = 735 and the print height is 20 + 20 * 20 = 420.
    ''' </summary>
    Public 帳票設定_頁行数 As Integer = 20
    Public 帳票設定_画面_明細高 As Integer = 35
    Public 帳票設定_画面_項目高 As Integer = 35
    '★ダウンロードファイル比率から
    Public 帳票設定_画面_記号幅 As Integer = 40
    ''' <summary>
    ''' With the defaults the eight screen widths add up to 930 (40+220+220+100+40+80+105+125);
    ''' under 見予 the second set adds 450 more, giving 1380.
    ''' </summary>
    Public 帳票設定_画面_名称幅 As Integer = 220
    Public 帳票設定_画面_仕様幅 As Integer = 220
    Public 帳票設定_画面_数量幅 As Integer = 100
    Public 帳票設定_画面_単位幅 As Integer = 40
    Public 帳票設定_画面_単価幅 As Integer = 80
    Public 帳票設定_画面_金額幅 As Integer = 105
    Public 帳票設定_画面_備考幅 As Integer = 125
    Public 帳票設定_印刷_明細高 As Integer = 20
    Public 帳票設定_印刷_項目高 As Integer = 20
    ''' <summary>
    ''' Returned directly as the left position of the ふせん column by レイアウト左_ふせん; it is not part of
    ''' any width sum.
    ''' </summary>
    Public 帳票設定_印刷_ふせん幅 As Integer = 1000
    '★ダウンロードファイル比率から
    Public 帳票設定_印刷_記号幅 As Integer = 31
    ''' <summary>
    ''' With the defaults the eight print widths add up to 671; the five widths from 単位 through 備考
    ''' add up to 324, which is the amount the second set adds under 見予, giving 995.
    ''' </summary>
    Public 帳票設定_印刷_名称幅 As Integer = 158
    Public 帳票設定_印刷_仕様幅 As Integer = 158
    Public 帳票設定_印刷_数量幅 As Integer = 72
    Public 帳票設定_印刷_単位幅 As Integer = 31
    Public 帳票設定_印刷_単価幅 As Integer = 57
    Public 帳票設定_印刷_金額幅 As Integer = 72
    Public 帳票設定_印刷_備考幅 As Integer = 92

    Public 画面設定_タイトル幅 As Integer = 35
    Public 画面設定_連番列幅 As Integer = 20
    Public 画面設定_行要素列幅 As Integer = 40
    Public 画面設定_行ID列幅 As Integer = 20

    Public レイアウト再配置_タイトル前余白 As Integer = 0
    Public レイアウト再配置_タイトル後余白 As Integer = 1
    Public レイアウト再配置_頁上余白 As Integer = 1
    Public レイアウト再配置_頁下余白 As Integer = 1
    Public レイアウト再配置_合計後余白 As Integer = 0
    Public レイアウト再配置_合計前余白 As Integer = 1
    ''' <summary>
    ''' The deserialization hook below sets this field back to 1 before the stored values are
    ''' applied.
    ''' </summary>
    Public レイアウト再配置_小計後余白 As Integer = 1

    '-勉強メモ
    '属性としてはDoubleが良さそう　色々丸めると結構キツくなる
    'Stringは定義の邪魔にはなる

    Public 帳票設定_タイトル文字_記号 As String = "記号"
    ''' <summary>
    ''' Read and written through the default indexer _タイトル文字列 by 列種別; the fields ending in 1 serve
    ''' the 列種別 members ending in 1.
    ''' </summary>
    Public 帳票設定_タイトル文字_名称 As String = "名　称"
    Public 帳票設定_タイトル文字_仕様 As String = "仕　様"
    Public 帳票設定_タイトル文字_単位 As String = "単位"
    Public 帳票設定_タイトル文字_数量 As String = "数　量"
    Public 帳票設定_タイトル文字_単価 As String = "単　価"
    Public 帳票設定_タイトル文字_金額 As String = "金　額"
    Public 帳票設定_タイトル文字_備考 As String = "備　考"
    Public 帳票設定_タイトル文字_単位1 As String = "単位"
    Public 帳票設定_タイトル文字_数量1 As String = "予算数量"
    Public 帳票設定_タイトル文字_単価1 As String = "予算単価"
    Public 帳票設定_タイトル文字_金額1 As String = "予算金額"
    Public 帳票設定_タイトル文字_備考1 As String = "予算備考"
    Public 帳票設定_タイトル背景色 As System.Drawing.Color = System.Drawing.Color.White

    Public フォント_文字サイズ_印刷_ヘッダー As Integer = 10
    ''' <summary>
    ''' Every print font property uses this size, except the header size, which none of the
    ''' properties below read.
    ''' </summary>
    Public フォント_文字サイズ_印刷 As Single = 10.0F
    Public フォント_文字サイズ_画面 As Single = 10.0F
    ''' <summary>
    ''' Used only for the screen title fonts; the body screen fonts use フォント_文字サイズ_画面.
    ''' </summary>
    Public フォント_文字サイズ_画面タイトル As Single = 8.0F
    ''' <summary>
    ''' The selection properties map 明朝体 to Mincho fonts and 明朝体 or ゴシック体 to the matching font; any
    ''' other number falls back to Gothic.
    ''' </summary>
    Public フォント_フォント番号_文字_印刷画面とも As フォント定義番号 = フォント定義番号.明朝体
    Public フォント_フォント番号_タイトル_印刷画面とも As フォント定義番号 = フォント定義番号.明朝体
    Public フォント_フォント番号_文字_印刷_ヘッダー As フォント定義番号 = フォント定義番号.明朝体

    Public 帳票設定_用紙ヨコ向き As Boolean = True

    Public 帳票設定_用紙の余白上 As Integer = 20
    Public 帳票設定_用紙の余白下 As Integer = 15
    Public 帳票設定_用紙の余白左 As Integer = 10
    Public 帳票設定_用紙の余白右 As Integer = 10
    Public 帳票設定_用紙微調整上下 As Integer = 0
    Public 帳票設定_用紙微調整左右 As Integer = 0

    Public 帳票設定_罫線外 As Integer = 7
    Public 帳票設定_罫線項目下 As Integer = 3
    Public 帳票設定_罫線ヨコ線 As Integer = 3
    Public 帳票設定_罫線タテ線 As Integer = 3
    Public 帳票設定_罫線桁区切 As Integer = 3
    Public 帳票設定_罫線項目下二重線です As Boolean = True
    Public 帳票設定_セル内余白_画面 As Integer = 2
    Public 帳票設定_セル内余白_印刷 As Integer = 3
    Public 帳票設定_出力設定_マイナス表記 As Integer = 0
    Public 帳票設定_出力設定_ふせん記号 As ふせん出力内容_記号 = ふせん出力内容_記号.記号
    Public 帳票設定ヘッダー_ページ表示方法 As Integer = 1
    Public 帳票設定ヘッダー_ページ下線あり As Boolean = False
    Public 帳票設定ヘッダー_ページ数位置 As Integer = 4
    Public 帳票設定ヘッダー_記号あり As Boolean = False
    Public 帳票設定ヘッダー_日付あり As Boolean = False
    Public 帳票設定ヘッダー_記号位置 As Integer = 3
    Public 帳票設定ヘッダー_日付位置 As Integer = 2
    Public 帳票設定ヘッダー_文字上左 As String = ""
    Public 帳票設定ヘッダー_文字上中 As String = ""
    Public 帳票設定ヘッダー_文字上右 As String = ""
    Public 帳票設定ヘッダー_文字下左 As String = ""
    Public 帳票設定ヘッダー_文字下中 As String = ""
    Public 帳票設定ヘッダー_文字下右 As String = ""
    Public 帳票設定ヘッダー_離れ As Integer = 1
    ''' <summary>
    ''' -1 puts the quantity column before the unit column and 0 puts unit before quantity in the
    ''' left-position properties; any other value matches neither case, so those offsets stay at 0.
    ''' </summary>
    Public 帳票設定_レイアウト_項目並び順_数量左です As Integer = -1

#Region "複合関係"

    ''' <summary>
    ''' Picks the print title font from the title font number. Each read goes through a property
    ''' that constructs a new Font, so every caller receives its own instance.
    ''' </summary>
    Public ReadOnly Property フォント_印刷_選択後タイトル() As Font
        Get
            Select Case Me.フォント_フォント番号_タイトル_印刷画面とも
                Case フォント定義番号.明朝体
                    Return Me.フォント_印刷明朝
                Case フォント定義番号.ゴシック体
                    Return Me.フォント_印刷ゴシック
                Case Else
                    Return Me.フォント_印刷ゴシック
            End Select
        End Get
    End Property
    Public ReadOnly Property フォント_印刷_選択後文字() As Font
        Get
            Select Case Me.フォント_フォント番号_文字_印刷画面とも
                Case フォント定義番号.明朝体
                    Return Me.フォント_印刷明朝
                Case フォント定義番号.ゴシック体
                    Return Me.フォント_印刷ゴシック
                Case Else
                    Return Me.フォント_印刷ゴシック
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Fixed at Gothic size 8 and independent of the size settings, so changing フォント_文字サイズ_画面 does
    ''' not affect the sequence-number column.
    ''' </summary>
    Public ReadOnly Property フォント_画面_連番用() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_ゴシック, 8))
        End Get
    End Property

    Public ReadOnly Property フォント_画面_選択後タイトル() As Font
        Get
            Select Case Me.フォント_フォント番号_タイトル_印刷画面とも
                Case フォント定義番号.明朝体
                    Return Me.フォント_画面タイトル明朝
                Case フォント定義番号.ゴシック体
                    Return Me.フォント_画面タイトルゴシック
                Case Else
                    Return Me.フォント_画面タイトルゴシック
            End Select
        End Get
    End Property
    Public ReadOnly Property フォント_画面_選択後文字() As Font
        Get
            Select Case Me.フォント_フォント番号_文字_印刷画面とも
                Case フォント定義番号.明朝体
                    Return Me.フォント_画面明朝
                Case フォント定義番号.ゴシック体
                    Return Me.フォント_画面ゴシック
                Case Else
                    Return Me.フォント_画面ゴシック
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Fixed at size 11, unlike フォント_印刷数字, which follows フォント_文字サイズ_印刷.
    ''' </summary>
    Public ReadOnly Property フォント_画面数字() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_数字, 11))
        End Get
    End Property
    Public ReadOnly Property フォント_画面タイトルゴシック() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_ゴシック, Me.フォント_文字サイズ_画面タイトル))
        End Get
    End Property
    Public ReadOnly Property フォント_画面タイトル明朝() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_明朝, Me.フォント_文字サイズ_画面タイトル))
        End Get
    End Property
    Public ReadOnly Property フォント_画面ゴシック() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_ゴシック, Me.フォント_文字サイズ_画面))
        End Get
    End Property
    Public ReadOnly Property フォント_画面太ゴシック() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_太ゴシック, Me.フォント_文字サイズ_画面))
        End Get
    End Property
    Public ReadOnly Property フォント_画面明朝() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_明朝, Me.フォント_文字サイズ_画面))
        End Get
    End Property
    Public ReadOnly Property フォント_印刷数字() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_数字, Me.フォント_文字サイズ_印刷))
        End Get
    End Property
    Public ReadOnly Property フォント_印刷ゴシック() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_ゴシック, Me.フォント_文字サイズ_印刷))
        End Get
    End Property
    Public ReadOnly Property フォント_印刷太ゴシック() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_太ゴシック, Me.フォント_文字サイズ_印刷))
        End Get
    End Property
    Public ReadOnly Property フォント_印刷明朝() As Font
        Get
            Return (New Font(宣言.文字フォントファミリー_明朝, Me.フォント_文字サイズ_印刷))
        End Get
    End Property
    ''' <summary>
    ''' Converts the same font number used by the font selection into a family name through
    ''' 指定フォントファミリー, for callers that need a name instead of a Font.
    ''' </summary>
    Public ReadOnly Property フォントファミリー_文字_印刷画面とも() As String
        Get
            Return (指定フォントファミリー(Me.フォント_フォント番号_文字_印刷画面とも))
        End Get
    End Property
    Public ReadOnly Property フォントファミリー_タイトル_印刷画面とも() As String
        Get
            Return (指定フォントファミリー(Me.フォント_フォント番号_タイトル_印刷画面とも))
        End Get
    End Property
    Public ReadOnly Property フォントファミリー_ヘッダー() As String
        Get
            Return (指定フォントファミリー(Me.フォント_フォント番号_文字_印刷_ヘッダー))
        End Get
    End Property

#End Region

#Region "初期化変更フィールド"
    ''' <summary>
    ''' Runs only from the deserialization hook in the shown code and sets back the single field it
    ''' touches to its declared default.
    ''' </summary>
    Public Sub 初期化変更フィールド()
        Me.レイアウト再配置_小計後余白 = 1
    End Sub

    ''' <summary>
    ''' This method runs before the serializer writes the stored values. A value set here therefore
    ''' remains only when the stream has no entry for that field. Field initializers do not run when
    ''' an object is deserialized, so without this step such a field would stay at 0.
    ''' </summary>
    <System.Runtime.Serialization.OnDeserializing()> _
  Friend Sub OnDeserializingMethod(ByVal context As System.Runtime.Serialization.StreamingContext)
        Me.初期化変更フィールド()
    End Sub
#End Region

#Region "出力設定"

    ''' <summary>
    ''' Adds up all eight print widths, which gives the right edge of the first column set and the
    ''' left edge of the second set under 見予 (671 with the defaults).
    ''' </summary>
    Public ReadOnly Property レイアウト左_中() As Single
        Get
            Return 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + _
                    帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅

        End Get
    End Property

    ''' <summary>
    ''' Under 見 or 予 the added amount stays 0, so the result is 579, the same as レイアウト左_備考. Under
    ''' 見予, the first set's 単位 through 備考 widths are added (324), giving 903, which is 671 plus the
    ''' second set's 単位, 数量, 単価 and 金額 widths.
    ''' </summary>
    Public ReadOnly Property レイアウト左_予算備考() As Single
        Get
            Dim 見予加算額 As Single
            ' The 予 case has an empty body; VB does not fall through to the next Case, so 予 leaves
            ' 見予加算額 at its default of 0, just as 見 does.
            Select Case Me.出力設定_出力対象
                Case 宣言.出力対象.見
                    見予加算額 = 0.0!
                Case 宣言.出力対象.予
                Case 宣言.出力対象.見予
                    見予加算額 = 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + 帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅
            End Select
            Return 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + _
                            帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 見予加算額
        End Get
    End Property
    ''' <summary>
    ''' Uses the same pattern without 金額: 31+158+158+31+72+57 = 507 under 見 or 予, and 507 + 324 =
    ''' 831 under 見予.
    ''' </summary>
    Public ReadOnly Property レイアウト左_予算金額() As Single
        Get
            Dim 見予加算額 As Single
            Select Case Me.出力設定_出力対象
                Case 宣言.出力対象.見
                    見予加算額 = 0.0!
                Case 宣言.出力対象.予
                Case 宣言.出力対象.見予
                    見予加算額 = 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + 帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅
            End Select
            Return 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + _
                            帳票設定_印刷_単価幅 + 見予加算額
        End Get
    End Property
    ''' <summary>
    ''' Gives 450 under 見 or 予 and 774 under 見予; the second set uses the same width fields as the
    ''' first, so both sets are always the same width.
    ''' </summary>
    Public ReadOnly Property レイアウト左_予算単価() As Single
        Get
            Dim 見予加算額 As Single
            Select Case Me.出力設定_出力対象
                Case 宣言.出力対象.見
                    見予加算額 = 0.0!
                Case 宣言.出力対象.予
                Case 宣言.出力対象.見予
                    見予加算額 = 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + 帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅
            End Select
            Return 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + 見予加算額
        End Get
    End Property

    ''' <summary>
    ''' The column order decides the base offset, and 出力対象 decides the shift into the second set.
    ''' With the defaults (-1 and 見予) this gives 347 + 324 = 671, directly at the start of the
    ''' second set. With order 0 the unit column comes first, giving 347 + 31 + 324 = 702.
    ''' </summary>
    Public ReadOnly Property レイアウト左_予算数量() As Single
        Get
            Dim 項目予算加算額 As Single
            Select Case Me.帳票設定_レイアウト_項目並び順_数量左です
                Case Is = -1
                    項目予算加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅
                Case Is = 0
                    項目予算加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅
            End Select
            Dim 見予加算額 As Single
            Select Case Me.出力設定_出力対象
                Case 宣言.出力対象.見
                    見予加算額 = 0.0!
                Case 宣言.出力対象.予
                Case 宣言.出力対象.見予
                    見予加算額 = 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + 帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅
            End Select
            Return 項目予算加算額 + 見予加算額
        End Get
    End Property
    ''' <summary>
    ''' Mirrors レイアウト左_予算数量: with order -1 the unit column follows quantity, giving 347 + 72 + 324 =
    ''' 743 under 見予; with order 0 it gives 671.
    ''' </summary>
    Public ReadOnly Property レイアウト左_予算単位() As Single
        Get
            Dim 項目予算加算額 As Single
            Select Case Me.帳票設定_レイアウト_項目並び順_数量左です
                Case Is = -1
                    項目予算加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_数量幅
                Case Is = 0
                    項目予算加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅
            End Select
            Dim 見予加算額 As Single
            Select Case Me.出力設定_出力対象
                Case 宣言.出力対象.見
                    見予加算額 = 0.0!
                Case 宣言.出力対象.予
                Case 宣言.出力対象.見予
                    見予加算額 = 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + 帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅
            End Select
            Return 項目予算加算額 + 見予加算額
        End Get
    End Property
    ''' <summary>
    ''' These fixed sums always place 単価, 金額 and 備考 after both 単位 and 数量, whatever the order flag
    ''' is; only 数量 and 単位 swap places.
    ''' </summary>
    Public ReadOnly Property レイアウト左_備考() As Single
        Get
            Return 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + 帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅
        End Get
    End Property
    Public ReadOnly Property レイアウト左_金額() As Single
        Get
            Return 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + 帳票設定_印刷_単価幅
        End Get
    End Property
    Public ReadOnly Property レイアウト左_単価() As Single
        Get
            Return 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅
        End Get
    End Property
    ''' <summary>
    ''' With the defaults, order -1 gives 347, so quantity comes right after 仕様. Order 0 gives 378,
    ''' so quantity starts after the 31-wide unit column.
    ''' </summary>
    Public ReadOnly Property レイアウト左_数量() As Single
        Get
            Dim 項目加算額 As Single
            Select Case Me.帳票設定_レイアウト_項目並び順_数量左です
                Case Is = -1
                    項目加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅
                Case Is = 0
                    項目加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅
            End Select
            Return 項目加算額
        End Get
    End Property
    ''' <summary>
    ''' Order -1 gives 347 + 72 = 419, which puts the unit column after quantity; order 0 gives 347.
    ''' </summary>
    Public ReadOnly Property レイアウト左_単位() As Single
        Get
            Dim 項目加算額 As Single
            Select Case Me.帳票設定_レイアウト_項目並び順_数量左です
                Case Is = -1
                    項目加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_数量幅
                Case Is = 0
                    項目加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅
            End Select
            Return 項目加算額
        End Get
    End Property

    Public ReadOnly Property レイアウト左_仕様() As Single
        Get
            Return 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅
        End Get
    End Property
    Public ReadOnly Property レイアウト左_名称() As Single
        Get
            Return 帳票設定_印刷_記号幅
        End Get
    End Property
    ''' <summary>
    ''' The 記号 column always starts at the left edge, and every other left position is measured from
    ''' it.
    ''' </summary>
    Public ReadOnly Property レイアウト左_記号() As Single
        Get
            Return 0.0!
        End Get
    End Property
    Public ReadOnly Property レイアウト左_ふせん() As Single
        Get
            Return 帳票設定_印刷_ふせん幅
        End Get
    End Property

#End Region

#Region "レイアウト"

    ''' <summary>
    ''' Uses the screen widths, unlike the レイアウト左 properties, which use the print widths. It gives
    ''' 930 under 見 or 予 and 1380 under 見予. Every ratio without P below divides by this value.
    ''' </summary>
    Public ReadOnly Property レイアウトヨコ合計() As Single
        Get
            Dim 見予加算額 As Single
            Select Case Me.出力設定_出力対象
                Case 宣言.出力対象.見, 宣言.出力対象.予
                    見予加算額 = 帳票設定_画面_記号幅 + 帳票設定_画面_名称幅 + 帳票設定_画面_仕様幅 + 帳票設定_画面_単位幅 + 帳票設定_画面_数量幅 + _
                        帳票設定_画面_単価幅 + 帳票設定_画面_金額幅 + 帳票設定_画面_備考幅
                ' The second run repeats the 単位 through 備考 screen widths, because the second set
                ' has no width fields of its own.
                Case 宣言.出力対象.見予
                    見予加算額 = 帳票設定_画面_記号幅 + 帳票設定_画面_名称幅 + 帳票設定_画面_仕様幅 + 帳票設定_画面_単位幅 + 帳票設定_画面_数量幅 + _
                            帳票設定_画面_単価幅 + 帳票設定_画面_金額幅 + 帳票設定_画面_備考幅 + 帳票設定_画面_単位幅 + 帳票設定_画面_数量幅 + _
                            帳票設定_画面_単価幅 + 帳票設定_画面_金額幅 + 帳票設定_画面_備考幅
            End Select
            Return 見予加算額

        End Get
    End Property
    Public ReadOnly Property レイアウトタテ合計() As Single
        Get
            ' Multiplication binds first, so this is one heading-row height plus a page of detail
            ' rows: 35 + 35 * 20 = 735.
            Return 帳票設定_画面_項目高 + 帳票設定_画面_明細高 * 帳票設定_頁行数

        End Get
    End Property

    ''' <summary>
    ''' The print version of the horizontal total: 671 under 見 or 予 and 995 under 見予 with the
    ''' defaults.
    ''' </summary>
    Public ReadOnly Property レイアウトヨコ合計P() As Single
        Get
            Dim 見予加算額 As Single
            Select Case Me.出力設定_出力対象
                Case 宣言.出力対象.見, 宣言.出力対象.予
                    見予加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + _
                        帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅
                Case 宣言.出力対象.見予
                    見予加算額 = 帳票設定_印刷_記号幅 + 帳票設定_印刷_名称幅 + 帳票設定_印刷_仕様幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + _
                            帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅 + 帳票設定_印刷_単位幅 + 帳票設定_印刷_数量幅 + _
                            帳票設定_印刷_単価幅 + 帳票設定_印刷_金額幅 + 帳票設定_印刷_備考幅
            End Select
            Return 見予加算額

        End Get
    End Property

    Public ReadOnly Property レイアウトタテ合計P() As Single
        Get
            ' 20 + 20 * 20 = 420 with the defaults.
            Return 帳票設定_印刷_項目高 + 帳票設定_印刷_明細高 * 帳票設定_頁行数

        End Get
    End Property

    ''' <summary>
    ''' Default indexer from 列種別 to a title string. A kind not listed returns an empty string on
    ''' read, and on write it is ignored without error.
    ''' </summary>
    Default Public Property _タイトル文字列(ByVal 引列種別 As 宣言.列種別) As String
        Get
            Select Case 引列種別
                Case 宣言.列種別.記号
                    Return 帳票設定_タイトル文字_記号
                Case 宣言.列種別.名称
                    Return 帳票設定_タイトル文字_名称
                Case 宣言.列種別.仕様
                    Return 帳票設定_タイトル文字_仕様
                Case 宣言.列種別.単位0
                    Return 帳票設定_タイトル文字_単位
                Case 宣言.列種別.数量0
                    Return 帳票設定_タイトル文字_数量
                Case 宣言.列種別.単価0
                    Return 帳票設定_タイトル文字_単価
                Case 宣言.列種別.金額0
                    Return 帳票設定_タイトル文字_金額
                Case 宣言.列種別.備考0
                    Return 帳票設定_タイトル文字_備考
                Case 宣言.列種別.単位1
                    Return 帳票設定_タイトル文字_単位1
                Case 宣言.列種別.数量1
                    Return 帳票設定_タイトル文字_数量1
                Case 宣言.列種別.単価1
                    Return 帳票設定_タイトル文字_単価1
                Case 宣言.列種別.金額1
                    Return 帳票設定_タイトル文字_金額1
                Case 宣言.列種別.備考1
                    Return 帳票設定_タイトル文字_備考1
                Case Else
                    Return ""
            End Select
        End Get
        Set(value As String)
            Select Case 引列種別
                Case 宣言.列種別.記号
                    帳票設定_タイトル文字_記号 = value
                Case 宣言.列種別.名称
                    帳票設定_タイトル文字_名称 = value
                Case 宣言.列種別.仕様
                    帳票設定_タイトル文字_仕様 = value
                Case 宣言.列種別.単位0
                    帳票設定_タイトル文字_単位 = value
                Case 宣言.列種別.数量0
                    帳票設定_タイトル文字_数量 = value
                Case 宣言.列種別.単価0
                    帳票設定_タイトル文字_単価 = value
                Case 宣言.列種別.金額0
                    帳票設定_タイトル文字_金額 = value
                Case 宣言.列種別.備考0
                    帳票設定_タイトル文字_備考 = value
                Case 宣言.列種別.単位1
                    帳票設定_タイトル文字_単位1 = value
                Case 宣言.列種別.数量1
                    帳票設定_タイトル文字_数量1 = value
                Case 宣言.列種別.単価1
                    帳票設定_タイトル文字_単価1 = value
                Case 宣言.列種別.金額1
                    帳票設定_タイトル文字_金額1 = value
                Case 宣言.列種別.備考1
                    帳票設定_タイトル文字_備考1 = value
                ' An unlisted 列種別 has no field, so the value is discarded.
                Case Else
            End Select
        End Set
    End Property

    ''' <summary>
    ''' VB's / on Integer operands gives a floating-point result, so the width is not truncated
    ''' before scaling. With the defaults, 100 * 40 / 930 is about 4.30 before 宣言.丸め_偶数丸め is applied
    ''' with 1 as its second argument. Under 見予 the divisor is 1380, giving about 2.90.
    ''' </summary>
    Public ReadOnly Property レイアウト比率記号() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_記号幅 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率名称() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_名称幅 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率仕様() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_仕様幅 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率単位() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_単位幅 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率数量() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_数量幅 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率単価() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_単価幅 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率金額() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_金額幅 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率備考() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_備考幅 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    ''' <summary>
    ''' Divides a row height by the horizontal total, so heights are stated relative to the sheet
    ''' width. With the defaults, 100 * 35 / 930 is about 3.76 before rounding.
    ''' </summary>
    Public ReadOnly Property レイアウト比率明細高() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_明細高 / レイアウトヨコ合計)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率項目高() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_画面_項目高 / レイアウトヨコ合計)), 1)
        End Get
    End Property

    ''' <summary>
    ''' Same formula as the ratios without P above, with the print sizes over レイアウトヨコ合計P.
    ''' </summary>
    Public ReadOnly Property レイアウト比率P記号() As Single
        Get
            ' With the defaults, 100 * 31 / 671 is about 4.62 before rounding, and about 3.12
            ' under 見予, where the divisor is 995.
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_記号幅 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率P名称() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_名称幅 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率P仕様() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_仕様幅 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率P単位() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_単位幅 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率P数量() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_数量幅 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率P単価() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_単価幅 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率P金額() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_金額幅 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率P備考() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_備考幅 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    ''' <summary>
    ''' With the defaults, 100 * 20 / 671 is about 2.98 before rounding; like the screen version, it
    ''' uses the horizontal print total as the divisor.
    ''' </summary>
    Public ReadOnly Property レイアウト比率P明細高() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_明細高 / レイアウトヨコ合計P)), 1)
        End Get
    End Property
    Public ReadOnly Property レイアウト比率P項目高() As Single
        Get
            Return 宣言.丸め_偶数丸め((100 * (帳票設定_印刷_項目高 / レイアウトヨコ合計P)), 1)
        End Get
    End Property

#End Region

End Class
