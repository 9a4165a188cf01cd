''' <summary>
''' Converts the report layout, kept in settings as virtual millimetres, into iTextSharp page
''' coordinates in points, and hands out rectangles for rows, cells and text lines inside cells. The
''' constructor turns the margins into points and picks one scale that fits the layout's total width
''' and height into the printable area. It then stores every column offset, column width and row
''' height already multiplied by that scale. Row rectangles come from 一行枠レクト, the 枠 functions add a
''' column's offset and width to them, セルレクト picks one of those by column kind, and the セル functions
''' place one or two text boxes inside a given cell. Y grows upward from the bottom margin, so
''' RectangleF.Top is a box's lower edge and Bottom its upper edge.
''' </summary>
Public Class PDF位置取得クラス

    '余白.
    Private 余白上ポイント As Single
    Private 余白下ポイント As Single
    Private 余白左ポイント As Single
    Private 余白右ポイント As Single

    Private プラ_doc As iTextSharp.text.Document
    Private 参親父 As 親父クラス
    Private 設定くん As アプリ帳票設定クラス
    Private ポ設定くん As ポプリ動作設定クラス

    ''' <summary>
    ''' Points per virtual millimetre, fixed once in the constructor and applied to every layout
    ''' length and to font sizes in 文字サイズ変換.
    ''' </summary>
    Private プラ_ミリP縮尺 As Single


    '計算した結果の変数宣言.
    Public 左変換後_記号 As Single
    ''' <summary>
    ''' Column left offsets in points, measured from the row's left edge; the 0 set comes from the
    ''' plain レイアウト左_ settings and the 1 set from the 予算 ones.
    ''' </summary>
    Public 左変換後_名称 As Single
    Public 左変換後_仕様 As Single
    Public 左変換後_単位0 As Single
    Public 左変換後_数量0 As Single
    Public 左変換後_単価0 As Single
    Public 左変換後_金額0 As Single
    Public 左変換後_備考0 As Single
    Public 左変換後_単位1 As Single
    Public 左変換後_数量1 As Single
    Public 左変換後_単価1 As Single
    Public 左変換後_金額1 As Single
    Public 左変換後_備考1 As Single

    ''' <summary>
    ''' Column widths in points; a column and its 予算 counterpart share one width.
    ''' </summary>
    Public 幅変換後_記号 As Single
    Public 幅変換後_名称 As Single
    Public 幅変換後_仕様 As Single
    Public 幅変換後_単位 As Single
    Public 幅変換後_数量 As Single
    Public 幅変換後_単価 As Single
    Public 幅変換後_金額 As Single
    Public 幅変換後_備考 As Single

    ''' <summary>
    ''' Row heights, total row width, print-area origin, divider position and the inset used inside
    ''' cells, all in points.
    ''' </summary>
    Public 変換後明細高 As Single
    Public 変換後全幅 As Single
    Public 変換後項目高 As Single
    Public 変換後左 As Single
    Public 変換後トップ As Single
    Public 変換後左右区切り As Single
    Public 変換後インデントポイント As Single

    ''' <summary>
    ''' Order matters: 設定くん and the margins must be set before the scale is read, because 仮想ミリtoポイント
    ''' and 印刷範囲枠 read both. Every public field is computed here once, so a later call to 余白セット
    ''' changes 印刷範囲枠 and the scale properties but leaves these stored values as they were.
    ''' </summary>
    Public Sub New(ByVal doc As iTextSharp.text.Document, ByRef 引親父 As 親父クラス)

        プラ_doc = doc
        参親父 = 引親父
        設定くん = 参親父.アプリ設定

        '各種の固定ポイントを計算して内部に持つ.
        Dim 余白上ミリ As Integer = 設定くん.帳票設定_用紙の余白上
        ' Margins are whole millimetres; 余白セット multiplies each by 72/25.4 points per millimetre,
        ' so 10 mm becomes about 28.35 pt.
        Dim 余白下ミリ As Integer = 設定くん.帳票設定_用紙の余白下
        Dim 余白左ミリ As Integer = 設定くん.帳票設定_用紙の余白左
        Dim 余白右ミリ As Integer = 設定くん.帳票設定_用紙の余白右

        '余白のセット.
        Call 余白セット(余白上ミリ, 余白下ミリ, 余白左ミリ, 余白右ミリ)

        'PDFに限り.
        プラ_ミリP縮尺 = 仮想ミリtoポイント()

        変換後インデントポイント = プラ_ミリP縮尺 * 設定くん.帳票設定_セル内余白_印刷
        変換後左 = 印刷範囲枠().Left
        変換後トップ = 印刷範囲枠().Top

        変換後明細高 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_明細高

        変換後項目高 = プラ_ミリP縮尺 * 参親父.アプリ設定.帳票設定_印刷_項目高

        変換後全幅 = プラ_ミリP縮尺 * 参親父.アプリ設定.レイアウトヨコ合計P
        変換後左右区切り = 左右区切り(参親父)

        左変換後_記号 = プラ_ミリP縮尺 * 設定くん.レイアウト左_記号
        左変換後_名称 = プラ_ミリP縮尺 * 設定くん.レイアウト左_名称
        左変換後_仕様 = プラ_ミリP縮尺 * 設定くん.レイアウト左_仕様
        左変換後_単位0 = プラ_ミリP縮尺 * 設定くん.レイアウト左_単位
        左変換後_数量0 = プラ_ミリP縮尺 * 設定くん.レイアウト左_数量
        左変換後_単価0 = プラ_ミリP縮尺 * 設定くん.レイアウト左_単価
        左変換後_金額0 = プラ_ミリP縮尺 * 設定くん.レイアウト左_金額
        左変換後_備考0 = プラ_ミリP縮尺 * 設定くん.レイアウト左_備考
        左変換後_単位1 = プラ_ミリP縮尺 * 設定くん.レイアウト左_予算単位
        左変換後_数量1 = プラ_ミリP縮尺 * 設定くん.レイアウト左_予算数量
        左変換後_単価1 = プラ_ミリP縮尺 * 設定くん.レイアウト左_予算単価
        左変換後_金額1 = プラ_ミリP縮尺 * 設定くん.レイアウト左_予算金額
        左変換後_備考1 = プラ_ミリP縮尺 * 設定くん.レイアウト左_予算備考

        幅変換後_記号 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_記号幅
        幅変換後_名称 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_名称幅
        幅変換後_仕様 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_仕様幅
        幅変換後_単位 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_単位幅
        幅変換後_数量 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_数量幅
        幅変換後_単価 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_単価幅
        幅変換後_金額 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_金額幅
        幅変換後_備考 = プラ_ミリP縮尺 * 設定くん.帳票設定_印刷_備考幅

    End Sub

    ''' <summary>左右区切り位置のプロパティ</summary>
    ''' <param name="引親父">親父クラス</param>
    ''' <value>左右区切り位置(ポイント)が入る</value>
    Default Public ReadOnly Property 左右区切り(ByVal 引親父 As 親父クラス) As Single
        Get
            ' Print-area left edge, fine adjustment included, plus the scaled レイアウト左_中 offset;
            ' being Default, it can be read as obj(親父), and it uses the passed object's settings
            ' rather than 設定くん.
            Return 印刷範囲枠().Left + プラ_ミリP縮尺 * 引親父.アプリ設定.レイアウト左_中
        End Get
    End Property


    '余白のセット.
    'ミリ数値を引数とし、ポイントに変換して内部に持つ.
    Public Sub 余白セット(ByVal 上 As Integer, ByVal 下 As Single, ByVal 左 As Single, ByVal 右 As Single)

        余白上ポイント = CSng(上 * 2.834645669291339)
        余白下ポイント = CSng(下 * 2.834645669291339)
        余白左ポイント = CSng(左 * 2.834645669291339)
        余白右ポイント = CSng(右 * 2.834645669291339)

    End Sub

    '用紙幅ポイント.
    Public ReadOnly Property 用紙幅ポイント() As Single
        Get
            ' iTextSharp page sizes are in points, 1/72 inch each.
            Return プラ_doc.PageSize.Width
        End Get
    End Property

    '用紙高ポイント.
    Public ReadOnly Property 用紙高ポイント() As Single
        Get
            Return プラ_doc.PageSize.Height
        End Get
    End Property

    '印刷範囲高ポイント.
    Public ReadOnly Property 印刷範囲高ポイント() As Single
        Get
            ' No clamping: margins larger than the page give a negative height.
            Return 用紙高ポイント - 余白上ポイント - 余白下ポイント
        End Get
    End Property

    '印刷範囲幅ポイント.
    Public ReadOnly Property 印刷範囲幅ポイント() As Single
        Get
            Return 用紙幅ポイント - 余白左ポイント - 余白右ポイント
        End Get
    End Property

    '１仮想ミリのポイント数.=仮想縮尺.
    Public ReadOnly Property 仮想ミリtoポイント() As Single
        Get
            ' Takes the smaller of the two scales so the whole layout fits both ways; a 500 × 800
            ' pt area with layout totals of 200 across and 250 down gives 2.5 across and 3.2 down,
            ' so 2.5 is used.
            If 仮想ミリ高ミリtoポイント > 仮想ミリ幅ミリtoポイント Then
                Return 仮想ミリ幅ミリtoポイント
            Else
                Return 仮想ミリ高ミリtoポイント
            End If
        End Get
    End Property

    '縦の仮想縮尺.
    Public ReadOnly Property 仮想ミリ高ミリtoポイント() As Single
        Get
            Dim 仮想ミリ高 As Single = 参親父.アプリ設定.レイアウトタテ合計P
            ' Single division: a layout total of zero yields infinity or NaN rather than an
            ' exception.
            Return 印刷範囲高ポイント() / 仮想ミリ高
        End Get
    End Property

    '横の縮尺.ここから縮尺をひとつ選ぶ必要がある.
    Public ReadOnly Property 仮想ミリ幅ミリtoポイント() As Single
        Get
            Dim 仮想ミリ幅 As Single = 参親父.アプリ設定.レイアウトヨコ合計P
            ' The constructor also multiplies this same horizontal total by the chosen scale to
            ' get the full row width.
            Return 印刷範囲幅ポイント() / 仮想ミリ幅
        End Get
    End Property

    '印刷範囲枠.
    Public Function 印刷範囲枠() As Drawing.RectangleF

        '各項目と計算.
        Dim topPt As Single = 余白下ポイント + 設定くん.帳票設定_用紙微調整上下
        Dim leftPt As Single = 余白左ポイント + 設定くん.帳票設定_用紙微調整左右

        Dim 範囲高Pt As Single = 印刷範囲高ポイント()
        Dim 範囲幅Pt As Single = 印刷範囲幅ポイント()
        Dim rect As New Drawing.RectangleF(leftPt, topPt, 範囲幅Pt, 範囲高Pt)

        Return rect

    End Function

    ''' <summary>
    ''' Scales a size given in virtual millimetres by the same factor as the layout, so text shrinks
    ''' along with the page.
    ''' </summary>
    Public Function 文字サイズ変換(ByVal 文字サイズ As Single) As Single
        Return プラ_ミリP縮尺 * 文字サイズ
    End Function

    Public Function 頁内行数_FROM指定行(ByVal 指定行idx As Integer) As Integer
        ' Wraps an absolute row index onto the page; with 30 rows per page, row 65 maps to 5. VB
        ' Mod keeps the sign, so a negative index gives a negative result.
        Return 指定行idx Mod 参親父.アプリ設定.帳票設定_頁行数
    End Function

    ''' <summary>
    ''' Index -1 is the header row; 0 to 頁行数-1 are detail rows counted from the top.
    ''' </summary>
    Public Function 一行枠レクト(ByVal 頁内行idx As Integer) As Drawing.RectangleF

        ' Row 0 is highest: with 30 rows and a 10 pt row height, row 0 starts 290 pt above 変換後トップ,
        ' row 29 sits on it, and the header (-1) starts at 300 pt, just above row 0.
        Dim Y_Top As Single = 変換後トップ + (設定くん.帳票設定_頁行数 - 頁内行idx - 1) * 変換後明細高
        Dim 一行高さ As Single
        ' Only -1 gets the header height; any other index, even one out of range, gets the detail
        ' height.
        If 頁内行idx <> -1 Then
            一行高さ = 変換後明細高
        Else
            一行高さ = 変換後項目高
        End If
        Dim 一行枠 As New Drawing.RectangleF(変換後左, Y_Top, 変換後全幅, 一行高さ)
        Return 一行枠
    End Function

    ''' <summary>
    ''' Covers the header plus every detail row, from the first column's left edge to the right edge
    ''' of the last remark column in use.
    ''' </summary>
    Public Function 表範囲レクト() As Drawing.RectangleF
        Dim lastLNO As Integer = 設定くん.帳票設定_頁行数 - 1
        Dim right_最右列 As 宣言.列種別
        ' Any 出力対象 other than these three leaves right_最右列 at the enum's zero value.
        Select Case 設定くん.出力設定_出力対象
            Case 宣言.出力対象.見
                right_最右列 = 宣言.列種別.備考0
            Case 宣言.出力対象.見予
                right_最右列 = 宣言.列種別.備考1
            Case 宣言.出力対象.予
                right_最右列 = 宣言.列種別.備考1
        End Select
        Dim 行_項目行レクトA As Drawing.RectangleF = Me.セルレクト(宣言.列種別.記号, -1)
        Dim 行_項目行レクトB As Drawing.RectangleF = Me.セルレクト(right_最右列, -1)
        Dim 行_リスト最終行レクトA As Drawing.RectangleF = Me.セルレクト(宣言.列種別.記号, lastLNO)
        Dim tbl_Left As Single = 行_項目行レクトA.Left
        Dim tbl_right As Single = 行_項目行レクトB.Right
        ' With Y pointing up, the header's Bottom is the table's upper edge and the last row's Top
        ' is its lower edge, so the height is their difference.
        Dim tbl_topY As Single = 行_項目行レクトA.Bottom
        Dim tbl_btmY As Single = 行_リスト最終行レクトA.Top
        Dim tbl_Height As Single = tbl_topY - tbl_btmY
        Dim tbl_Width As Single = tbl_right - tbl_Left
        Dim 表レクト As New Drawing.RectangleF(tbl_Left, tbl_btmY, tbl_Width, tbl_Height)
        Return 表レクト
    End Function

    ''' <summary>
    ''' Same column span as 表範囲レクト, but limited to the header row.
    ''' </summary>
    Public Function 項目行レクト() As Drawing.RectangleF
        Dim right_最右列 As 宣言.列種別
        Select Case 設定くん.出力設定_出力対象
            Case 宣言.出力対象.見
                right_最右列 = 宣言.列種別.備考0
            Case 宣言.出力対象.見予
                right_最右列 = 宣言.列種別.備考1
            Case 宣言.出力対象.予
                right_最右列 = 宣言.列種別.備考1
        End Select
        Dim 行_項目行レクトA As Drawing.RectangleF = Me.セルレクト(宣言.列種別.記号, -1)
        Dim 行_項目行レクトB As Drawing.RectangleF = Me.セルレクト(right_最右列, -1)
        Dim tbl_Left As Single = 行_項目行レクトA.Left
        Dim tbl_right As Single = 行_項目行レクトB.Right
        Dim tbl_Top As Single = 行_項目行レクトA.Top
        Dim tbl_Height As Single = 行_項目行レクトA.Height
        Dim tbl_Width As Single = tbl_right - tbl_Left
        Dim 項目レクト As New Drawing.RectangleF(tbl_Left, tbl_Top, tbl_Width, tbl_Height)
        Return 項目レクト
    End Function

    Public Function セル上レクト下詰(ByVal セルレクト As Drawing.RectangleF, ByVal 文字サイズ As Single, ByVal 引親父 As 親父クラス) As Drawing.RectangleF
        ' Splits the cell for two lines of text with three equal gaps; a 30 pt cell at size 9
        ' gives (30 - 18) / 3 = 4. A cell too short for two lines gets a zero gap.
        Dim タテ余白 As Single = (セルレクト.Height - 文字サイズ * 2) / 3
        If タテ余白 < 0 Then
            タテ余白 = 0
        End If
        ' The width loses the inset on both sides, and the box moves right by one inset.
        Dim 枠幅 As Single = セルレクト.Width - 変換後インデントポイント * 2
        Dim 枠左 As Single = セルレクト.Left + 変換後インデントポイント
        ' Upper line: its top edge is one gap below the cell's upper edge, which is Bottom in this
        ' Y-up layout; with the numbers above it spans Bottom-13 to Bottom-4.
        Dim 枠トップ As Single = セルレクト.Bottom - タテ余白
        Dim 枠顎 As Single = 枠トップ - 文字サイズ
        Dim 枠高 As Single = 文字サイズ
        Dim 出力布石レクト As New Drawing.RectangleF(枠左, 枠顎, 枠幅, 枠高)
        Return 出力布石レクト
    End Function
    Public Function セル下レクト下詰(ByVal セルレクト As Drawing.RectangleF, ByVal 文字サイズ As Single, ByVal 引親父 As 親父クラス) As Drawing.RectangleF
        Dim タテ余白 As Single = (セルレクト.Height - 文字サイズ * 2) / 3
        If タテ余白 < 0 Then
            タテ余白 = 0
        End If
        Dim 枠幅 As Single = セルレクト.Width - 変換後インデントポイント * 2
        Dim 枠左 As Single = セルレクト.Left + 変換後インデントポイント
        ' Lower line: starts one gap above the cell's lower edge, spanning Top+4 to Top+13 in the
        ' same example.
        Dim 枠トップ As Single = セルレクト.Top + タテ余白
        Dim 枠高 As Single = 文字サイズ
        Dim 出力布石レクト As New Drawing.RectangleF(枠左, 枠トップ, 枠幅, 枠高)
        Return 出力布石レクト
    End Function

    Public Function セル上レクト(ByVal セルレクト As Drawing.RectangleF, ByVal 文字サイズ As Single, ByVal 引親父 As 親父クラス) As Drawing.RectangleF
        Dim タテ余白 As Single = (セルレクト.Height - 文字サイズ * 2) / 3
        If タテ余白 < 0 Then
            タテ余白 = 0
        End If
        Dim 枠幅 As Single = セルレクト.Width - 変換後インデントポイント * 2
        Dim 枠左 As Single = セルレクト.Left + 変換後インデントポイント
        Dim 枠トップ As Single = セルレクト.Bottom - タテ余白
        ' Same upper edge as セル上レクト下詰, but 1.1 sizes tall, so it reaches 0.1 size further down;
        ' size 10 gives an 11 pt box.
        Dim 枠顎 As Single = CSng(枠トップ - 文字サイズ * 1.1)
        Dim 枠高 As Single = CSng(文字サイズ * 1.1)
        Dim 出力布石レクト As New Drawing.RectangleF(枠左, 枠顎, 枠幅, 枠高)
        Return 出力布石レクト
    End Function
    Public Function セル下レクト(ByVal セルレクト As Drawing.RectangleF, ByVal 文字サイズ As Single, ByVal 引親父 As 親父クラス) As Drawing.RectangleF

        Dim タテ余白 As Single = (セルレクト.Height - 文字サイズ * 2) / 3
        If タテ余白 < 0 Then
            タテ余白 = 0
        End If
        Dim 枠幅 As Single = セルレクト.Width - 変換後インデントポイント * 2
        Dim 枠左 As Single = セルレクト.Left + 変換後インデントポイント
        Dim 枠トップ As Single = セルレクト.Top + タテ余白
        Dim 枠下 As Single = 枠トップ + 文字サイズ
        ' The box ends at one gap plus one size above the lower edge and reaches 0.1 size lower
        ' than セル下レクト下詰.
        Dim 枠顎 As Single = CSng(枠下 - 文字サイズ * 1.1)
        Dim 枠高 As Single = CSng(文字サイズ * 1.1)
        Dim 出力布石レクト As New Drawing.RectangleF(枠左, 枠顎, 枠幅, 枠高)
        Return 出力布石レクト

    End Function

    Public Function セル中レクト(ByVal セルレクト As Drawing.RectangleF, ByVal 文字サイズ As Single, ByVal 引親父 As 親父クラス) As Drawing.RectangleF
        Dim 枠高さ As Single = セルレクト.Height
        Dim 枠幅 As Single = セルレクト.Width - 変換後インデントポイント * 2
        Dim 枠トップ As Single = セルレクト.Top
        Dim 枠左 As Single = セルレクト.Left + 変換後インデントポイント
        ' Upper edge of the box: half a text size above the cell's middle.
        Dim 中段枠 As Single = 枠トップ + 枠高さ / 2 + 文字サイズ / 2

        Dim 行高さ As Single = CSng(文字サイズ * 1.2)

        ' The box is 1.2 sizes tall and hangs from that edge; a 20 pt cell at size 10 puts the
        ' edge at Top+15 and the box from Top+3 to Top+15.
        Dim 中段枠上 As Single = 中段枠 - 行高さ

        Dim セル中段レクト As New Drawing.RectangleF(枠左, 中段枠上, 枠幅, 行高さ)
        Return セル中段レクト

    End Function


    ''' <summary>
    ''' A 1000 pt wide box with the row's height that ends at the row's left edge, so it lies wholly
    ''' left of the table.
    ''' </summary>
    Public Function 枠ふせん(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left - 1000
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 1000
        Dim ふせん枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return ふせん枠

    End Function
    ''' <summary>
    ''' Each 枠 function shifts the row rectangle right by its column's offset and narrows it to the
    ''' column width, keeping the row's Y and height, header row included.
    ''' </summary>
    Public Function 枠記号(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_記号
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_記号
        Dim 記号枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 記号枠

    End Function
    Public Function 枠名称(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_名称
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_名称
        Dim 名称枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 名称枠

    End Function
    Public Function 枠仕様(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_仕様
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_仕様
        Dim 仕様枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 仕様枠

    End Function
    Public Function 枠単位(ByVal 行idx As Integer) As Drawing.RectangleF
        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_単位0
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_単位

        Dim 単位枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 単位枠
    End Function
    Public Function 枠数量(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_数量0
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_数量

        Dim 数量枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 数量枠
    End Function
    Public Function 枠単価(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_単価0
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_単価

        Dim 単価枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 単価枠
    End Function
    Public Function 枠金額(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_金額0
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_金額

        Dim 金額枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 金額枠
    End Function
    Public Function 枠備考(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_備考0
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_備考

        Dim 備考枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 備考枠
    End Function

    ''' <summary>
    ''' Budget columns use their own offsets but the widths of their plain counterparts.
    ''' </summary>
    Public Function 枠予算単位(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_単位1
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_単位

        Dim 予算単位枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 予算単位枠
    End Function
    Public Function 枠予算数量(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_数量1
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_数量

        Dim 予算数量枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 予算数量枠
    End Function
    Public Function 枠予算単価(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_単価1
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_単価

        Dim 予算単価枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 予算単価枠
    End Function
    Public Function 枠予算金額(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_金額1
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_金額

        Dim 予算金額枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 予算金額枠
    End Function
    Public Function 枠予算備考(ByVal 行idx As Integer) As Drawing.RectangleF

        Dim 枠top As Single = 一行枠レクト(行idx).Top
        Dim 枠Left As Single = 一行枠レクト(行idx).Left + 左変換後_備考1
        Dim 枠高さ As Single = 一行枠レクト(行idx).Height

        Dim 枠幅 As Single = 幅変換後_備考

        Dim 予算備考枠 As New Drawing.RectangleF(枠Left, 枠top, 枠幅, 枠高さ)
        Return 予算備考枠
    End Function

    ''' <summary>
    ''' Maps a column kind to its 枠 function, with the row index passed straight through; -1 gives
    ''' the header cell. A kind not listed returns an all-zero RectangleF, since the structure is
    ''' then never assigned.
    ''' </summary>
    Public ReadOnly Property セルレクト(ByVal 引列種別 As 宣言.列種別, ByVal 行idx As Integer) As Drawing.RectangleF

        Get
            Dim 負荷の高い高度レクトファンクション As Drawing.RectangleF

            Select Case 引列種別
                Case 宣言.列種別.ふせん
                    負荷の高い高度レクトファンクション = 枠ふせん(行idx)
                Case 宣言.列種別.記号
                    負荷の高い高度レクトファンクション = 枠記号(行idx)
                Case 宣言.列種別.名称
                    負荷の高い高度レクトファンクション = 枠名称(行idx)
                Case 宣言.列種別.仕様
                    負荷の高い高度レクトファンクション = 枠仕様(行idx)
                Case 宣言.列種別.単位0
                    負荷の高い高度レクトファンクション = 枠単位(行idx)
                Case 宣言.列種別.数量0
                    負荷の高い高度レクトファンクション = 枠数量(行idx)
                Case 宣言.列種別.単価0
                    負荷の高い高度レクトファンクション = 枠単価(行idx)
                Case 宣言.列種別.金額0
                    負荷の高い高度レクトファンクション = 枠金額(行idx)
                Case 宣言.列種別.備考0
                    負荷の高い高度レクトファンクション = 枠備考(行idx)

                Case 宣言.列種別.単位1
                    負荷の高い高度レクトファンクション = 枠予算単位(行idx)
                Case 宣言.列種別.数量1
                    負荷の高い高度レクトファンクション = 枠予算数量(行idx)
                Case 宣言.列種別.単価1
                    負荷の高い高度レクトファンクション = 枠予算単価(行idx)
                Case 宣言.列種別.金額1
                    負荷の高い高度レクトファンクション = 枠予算金額(行idx)
                Case 宣言.列種別.備考1
                    負荷の高い高度レクトファンクション = 枠予算備考(行idx)
            End Select

            Return 負荷の高い高度レクトファンクション
        End Get

    End Property

End Class
