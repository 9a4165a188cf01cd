' Custom cell painting for this DataGridView subclass, all driven by the CellPainting handler at
' the end. For data cells whose paint request includes the background, that handler paints the
' background and selection first. It then adds overlays: a page-break line, then a per-column
' routine chosen by column index, then budget figures and the heavy separator lines. Last it
' paints the remaining parts and marks the event handled. Each routine reads settings and row
' colours through 参親父 and 参現在ノード, and layout widths through 基準幅 and the 比率 fields. Cell values are
' read from fixed columns of the same row: 4 (sticky note), 5 (page break), 6 (bracket), 7
' (overflow flag) and 11 (text).
Partial Public Class _表画面クラス
    Inherits DataGridView
#Region "オーナードロー"
    ''' <summary>
    ''' Draws column 11's text as two lines across columns 11 and 12 together, so it can run past
    ''' column 11's right edge. It is called for both cells when column 7 of the row holds "1".
    ''' </summary>
    Private Sub オーナードロー文字列枠はみだし(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)


        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height


        Dim 描画矩形上下 As RectangleF
        Dim 描画矩形下上 As RectangleF

        ' The combined width of columns 11 and 12 becomes the width of both line rectangles.
        Dim i As Single = Me.Columns(11).Width
        Dim j As Single = Me.Columns(12).Width

        ' Half the cell height, so the top line uses the upper half and the bottom line the lower
        ' half.
        Dim 高さ As Single = e.CellBounds.Height / 2

        ' For column 12 the rectangle starts one column-11 width to the left, so both cells get
        ' the same spanning rectangle. With widths 100 and 60 and column 12 at X=300, the
        ' rectangle starts at X=200 and is 160 wide. For any other column both rectangles stay
        ' empty.
        Select Case 列
            Case 11
                描画矩形上下 = New Rectangle(CInt(セル左), CInt(セル上), CInt(i + j), CInt(高さ))
                描画矩形下上 = New Rectangle(CInt(セル左), CInt(セル上 + 高さ), CInt(i + j), CInt(高さ))
            Case 12
                描画矩形上下 = New Rectangle(CInt(セル左 - i), CInt(セル上), CInt(i + j), CInt(高さ))
                描画矩形下上 = New Rectangle(CInt(セル左 - i), CInt(セル上 + 高さ), CInt(i + j), CInt(高さ))

        End Select

        ' The text and style always come from column 11, even when column 12 is being painted, so
        ' both cells draw the same string.
        Dim セル_xx As DataGridViewCell = Me(11, 行)
        ' Colour precedence: column 11's own ForeColor if set, otherwise the row-attribute colour
        ' in colourful mode, otherwise black.
        Dim vb文字色 As Color = Color.Black
        If (Not IsNothing(セル_xx.Style)) And セル_xx.Style.ForeColor <> Color.Empty Then
            vb文字色 = セル_xx.Style.ForeColor
        Else
            If 参親父.ポプリ設定.画面表示_カラフルモードにする Then vb文字色 = Me.参現在ノード.色_行属性別(行, 参親父)
        End If

        ' The value is reduced by 文字列_最初の改行だけ残した文字列 and then split by セット上下文字列 into the upper and
        ' lower line.
        Dim 文字列 As String = 文字列_最初の改行だけ残した文字列(セル_xx.Value)

        Dim 上行 As String = ""
        Dim 下行 As String = ""

        セット上下文字列(文字列, 上行, 下行)

        Dim vb文字描画ブラシ As Brush
        vb文字描画ブラシ = New SolidBrush(vb文字色)


        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Near
        ' Far vertical alignment sets each line on the bottom of its half-height rectangle.
        sf.LineAlignment = StringAlignment.Far
        sf.FormatFlags = StringFormatFlags.NoWrap   '文字列がはみ出ても格納しない


        Dim vbフォント As Font
        If (Not IsNothing(セル_xx.Style)) And Not IsNothing(セル_xx.Style.Font) Then
            vbフォント = セル_xx.Style.Font
        Else
            vbフォント = 参親父.アプリ設定.フォント_画面_選択後文字
        End If

        e.Graphics.DrawString(上行, vbフォント, vb文字描画ブラシ, 描画矩形上下, sf)
        e.Graphics.DrawString(下行, vbフォント, vb文字描画ブラシ, 描画矩形下上, sf)
        vb文字描画ブラシ.Dispose()
        sf.Dispose()

    End Sub
    ''' <summary>
    ''' Draws the cell's own value as two lines, each clipped to its half of the cell. Horizontal
    ''' alignment follows the cell style's alignment.
    ''' </summary>
    Private Sub オーナードロー文字列枠(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)

        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル幅 As Decimal = e.CellBounds.Width
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height

        Dim 高さ As Single = e.CellBounds.Height / 2

        Dim 描画矩形上 As RectangleF = New Rectangle(CInt(セル左), CInt(セル上), CInt(セル幅), CInt(高さ))
        Dim 描画矩形下 As RectangleF = New Rectangle(CInt(セル左), CInt(セル上 + 高さ), CInt(セル幅), CInt(高さ))


        Dim vb文字色 As Color = Color.Black
        If (Not IsNothing(セル.Style)) And セル.Style.ForeColor <> Color.Empty Then
            vb文字色 = セル.Style.ForeColor
        Else
            If 参親父.ポプリ設定.画面表示_カラフルモードにする Then vb文字色 = Me.参現在ノード.色_行属性別(行, 参親父)
        End If


        Dim 文字列 As String = 文字列_最初の改行だけ残した文字列(セル.Value)

        Dim 上行 As String = ""
        Dim 下行 As String = ""

        セット上下文字列(文字列, 上行, 下行)

        Dim vb文字描画ブラシ As Brush
        vb文字描画ブラシ = New SolidBrush(vb文字色)

        Dim sf As New StringFormat


        ' Any Center alignment maps to Center and any Right alignment maps to Far. NotSet (0) and
        ' all Left alignments map to Near.
        If (Not IsNothing(セル.Style)) And (セル.Style.Alignment <> 0) Then
            Select Case セル.Style.Alignment
                Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                    sf.Alignment = StringAlignment.Center
                Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                    sf.Alignment = StringAlignment.Far
                Case Else
                    sf.Alignment = StringAlignment.Near

            End Select
        Else
            sf.Alignment = StringAlignment.Near

        End If

        ' Unlike the overflow version, each line is centred vertically in its half.
        sf.LineAlignment = StringAlignment.Center


        Dim vbフォント As Font
        If (Not IsNothing(セル.Style)) And Not IsNothing(セル.Style.Font) Then
            vbフォント = セル.Style.Font
        Else
            vbフォント = 参親父.アプリ設定.フォント_画面_選択後文字
        End If


        e.Graphics.DrawString(上行, vbフォント, vb文字描画ブラシ, 描画矩形上, sf)
        e.Graphics.DrawString(下行, vbフォント, vb文字描画ブラシ, 描画矩形下, sf)
        vb文字描画ブラシ.Dispose()
        sf.Dispose()

    End Sub
    ''' <summary>
    ''' Row-header decoration for column 0: an optional grey underline, then a green bracket segment
    ''' taken from column 6 of the row.
    ''' </summary>
    Private Sub オーナードロー行ヘッダー(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)

        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height

        If Not IsNothing(セル.Tag) Then
            If セル.Tag = 1 Then
                ' The underline sits at five sixths of the height and spans from one sixth to five
                ' sixths of the width. For a 60×36 cell it runs from left+10 to left+50 at top+30.
                Dim 行終線上 As Single = e.CellBounds.Height * 5 / 6
                Dim 行終線左 As Decimal = CDec(セル左 + e.CellBounds.Width / 6)
                Dim 行終線長 As Decimal = e.CellBounds.Width * 4 / 6
                Dim 若葉u2_t As New Pen(Color.Gray, 2)
                e.Graphics.DrawLine(若葉u2_t, 行終線左, セル上 + 行終線上, 行終線左 + 行終線長, セル上 + 行終線上)
                若葉u2_t.Dispose()

            End If

        End If

        ' CInt of an empty (Nothing) value gives 0, which falls to Case Else and draws nothing.
        Dim 区分属性 As Integer = CInt(Me.Item(6, 行).Value)

        Select Case 区分属性
            Case 1, 2, 3
                Dim 上線中点y As Decimal = CDec(セル上 + e.CellBounds.Height / 2)
                Dim 上線左x As Decimal = CDec(セル左 + e.CellBounds.Width * 7 / 10)
                Dim 上線終点x As Decimal = CDec(セル左 + e.CellBounds.Width * 9 / 10)


                Dim Pen_t As New Pen(Color.Green, 2)
                ' The segments link up across consecutive rows. 1 opens the bracket with a tick
                ' and a line down, 2 continues it full height, and 3 closes it with a line down to
                ' a tick. All three share the x at nine tenths of the width.
                Select Case 区分属性
                    Case 1
                        e.Graphics.DrawLine(Pen_t, 上線終点x, 上線中点y, 上線終点x, セル下)
                        e.Graphics.DrawLine(Pen_t, 上線左x, 上線中点y, 上線終点x, 上線中点y)
                    Case 2
                        e.Graphics.DrawLine(Pen_t, 上線終点x, セル上, 上線終点x, セル下)
                    Case 3
                        e.Graphics.DrawLine(Pen_t, 上線終点x, セル上, 上線終点x, 上線中点y)
                        e.Graphics.DrawLine(Pen_t, 上線左x, 上線中点y, 上線終点x, 上線中点y)

                End Select
                Pen_t.Dispose()

            Case Else    ' 何も描かないパターン
        End Select
    End Sub
    ''' <summary>
    ''' Draws a 3-pixel blue line on the top edge of the cell when column 5 of the row is "1". It is
    ''' called for every painted data cell, so the line spans the whole row.
    ''' </summary>
    Private Sub オーナードロー改頁(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)

        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height

        Dim セル_改頁 As DataGridViewCell = Me(5, 行)
        ' An empty value draws nothing. Only the exact string "1" triggers the line.
        If IsNothing(セル_改頁.Value) Then
        ElseIf セル_改頁.Value = "1" Then
            Dim 太字 As New Pen(Color.Blue, 3)
            e.Graphics.DrawLine(太字, セル左, セル上, セル右, セル上)
            太字.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Draws the sticky-note colour band in the upper half and the row-attribute text centred in
    ''' the lower half.
    ''' </summary>
    Private Sub オーナードロー行属性列(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)

        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height

        ' Column 4 holds the sticky-note number, which selects the brush.
        Dim ふせん値 As Integer = CInt(Me.Item(4, 行).Value)

        ' f is one eighth of the height. For a 32-pixel cell the band starts at top+4 and is 8
        ' high (16−8), leaving a 4-pixel gap above the midline. Horizontally it covers the middle
        ' half of the width.
        Dim f As Decimal = CDec(e.CellBounds.Height / 8)
        Dim 色帯左 As Decimal = CDec(セル左 + e.CellBounds.Width / 4)
        Dim 色帯幅 As Decimal = CDec(e.CellBounds.Width / 2)
        Dim 色帯高さ As Decimal = CDec(e.CellBounds.Height / 2 - f * 2)
        ' The brush from 宣言.ふせん色ブラシ is disposed right after filling, so it must not be a brush
        ' that is still used elsewhere.
        Dim 塗潰しブラシ As System.Drawing.SolidBrush
        塗潰しブラシ = 宣言.ふせん色ブラシ(ふせん値)


        Dim g As Graphics = e.Graphics
        g.FillRectangle(塗潰しブラシ, 色帯左, セル上 + f, 色帯幅, 色帯高さ)
        塗潰しブラシ.Dispose()


        ' The attribute text is drawn in the lower half of the cell using the sequence-number
        ' font.
        Dim 行属性文字 As String = 参現在ノード.行属性文字(行, 参親父)

        Dim 連番幅 As Decimal = e.CellBounds.Width
        Dim 数量矩形全体上 As New Rectangle(CInt(セル左), CInt(セル上 + e.CellBounds.Height / 2), CInt(連番幅), CInt(e.CellBounds.Height / 2))

        Dim vbフォント As Font = 参親父.アプリ設定.フォント_画面_連番用
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        Dim 文字色 As Color = 参現在ノード.色_行属性別(行, 参親父)

        Dim 数量ブラシ As Brush
        ' A Tag of 1 greys the text and outlines the band in grey. With no Tag, a positive
        ' sticky-note value gets a black outline. Either outline is skipped when the attribute
        ' text is "■". A Tag other than 1 adds no outline and keeps the row colour.
        If Not IsNothing(セル.Tag) Then
            If セル.Tag = 1 Then
                文字色 = Color.Gray
                If 行属性文字 <> "■" Then
                    Dim 若葉u2_t As New Pen(Color.Gray, 2)
                    g.DrawRectangle(若葉u2_t, 色帯左, セル上 + f, 色帯幅, 色帯高さ)
                    若葉u2_t.Dispose()
                End If
            End If
        Else
            If ふせん値 > 0 Then
                If 行属性文字 <> "■" Then
                    Dim 黒u1_t As New Pen(Color.Black, 1)
                    g.DrawRectangle(黒u1_t, 色帯左, セル上 + f, 色帯幅, 色帯高さ)
                    黒u1_t.Dispose()
                End If
            End If
        End If

        数量ブラシ = New SolidBrush(文字色)
        e.Graphics.DrawString(行属性文字, vbフォント, 数量ブラシ, 数量矩形全体上, sf)
        数量ブラシ.Dispose()
        sf.Dispose()

    End Sub
    ''' <summary>
    ''' Draws a quantity split at a fixed offset: the whole part right-aligned before a dotted
    ''' divider and the fraction left-aligned after it.
    ''' </summary>
    Private Sub オーナードロー数量枠_区切線とも(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)

        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height

        ' The divider is drawn before the empty-value checks, so empty quantity cells still show
        ' it.
        Dim 幅前半 As Decimal = 基準幅 * 比率1

        e.Graphics.DrawLine(点線, セル左 + 幅前半, セル上, セル左 + 幅前半, セル下)

        If IsNothing(セル.Value) Then Exit Sub
        If セル.Value = "" Then Exit Sub

        ' A non-empty value must convert with CDec. Any text that is not numeric throws here.
        Dim 数量 As Decimal = CDec(セル.Value)
        Dim 幅 As Decimal = e.CellBounds.Width
        Dim 高さ As Decimal = e.CellBounds.Height

        ' Fix truncates toward zero, so -1.25 shows "-1" and "25". A negative amount under one
        ' keeps its sign on the whole part: -0.5 shows "-0" and "5".
        Dim 整数文字列 As String = Fix(数量).ToString("#,0")
        If 数量 < 0 And Fix(数量) = 0 Then 整数文字列 = "-" & 整数文字列

        Dim kk As Single = 1
        Dim kk2 As Single = 1.5
        Dim kk3 As Single = 4

        ' The 1 and 4 pixel insets keep the whole part clear of the divider and the bottom edge.
        ' The fraction rectangle starts 1.5 pixels left of the divider.
        Dim 数量矩形前半上 As Rectangle = New Rectangle(CInt(セル左), CInt(セル上), CInt(幅前半 - kk), CInt(高さ - kk3))
        Dim 数量矩形後半上 As Rectangle = New Rectangle(CInt(セル左 + 幅前半 - kk2), CInt(セル上), CInt(幅 - 幅前半), CInt(高さ - kk3))

        ' The fraction is rounded to three places and its trailing zeros removed: 0.5 gives
        ' "0.500" then "0.5", and a whole number gives "0.". The result then passes through
        ' 文字列取得_削る文頭 with 2.
        Dim 小数文字列 As String = Math.Abs(数量 - Fix(数量)).ToString("0.000")
        Dim 小数の後 As String = 小数文字列.TrimEnd("0"c)
        小数の後 = 文字列取得_削る文頭(小数の後, 2, False)

        Dim vbフォント As Font = 参親父.アプリ設定.フォント_画面数字
        Dim sf As New StringFormat

        sf.Alignment = StringAlignment.Far
        sf.LineAlignment = StringAlignment.Far

        Dim 数量ブラシカラー As Color = Color.Black
        If 参親父.ポプリ設定.画面表示_カラフルモードにする Then
            数量ブラシカラー = Me.参現在ノード.色_行属性別(行, 参親父)
        Else
            数量ブラシカラー = Color.Black
        End If

        Dim 数量ブラシ1 As Brush
        ' A Tag overrides both the colourful and the black colour and is cast to Color, so a Tag
        ' on these cells must hold a Color.
        If Not IsNothing(セル.Tag) Then
            数量ブラシカラー = CType(セル.Tag, Color)
        End If

        数量ブラシ1 = New SolidBrush(数量ブラシカラー)
        e.Graphics.DrawString(整数文字列, vbフォント, 数量ブラシ1, 数量矩形前半上, sf)
        ' The fraction is drawn only when something is left after trimming, so whole numbers show
        ' just the integer part.
        If 小数の後.Length > 0 Then
            sf.Alignment = StringAlignment.Near
            e.Graphics.DrawString(小数の後, vbフォント, 数量ブラシ1, 数量矩形後半上, sf)
        End If
        数量ブラシ1.Dispose()
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' Draws dotted digit-group guides. Columns 15 and 20 get two lines and columns 16 and 21 get
    ''' three, each at a cumulative 比率 share of 基準幅.
    ''' </summary>
    Private Sub オーナードロー桁区切り線(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)

        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height

        Select Case 列
            Case 15, 20
                Dim 幅2 As Decimal = 基準幅 * 比率2
                Dim 幅2_3 As Decimal = 基準幅 * (比率2 + 比率3)

                e.Graphics.DrawLine(点線, セル左 + 幅2, セル上, セル左 + 幅2, セル下)
                e.Graphics.DrawLine(点線, セル左 + 幅2_3, セル上, セル左 + 幅2_3, セル下)
            Case 16, 21
                Dim 幅2 As Decimal = 基準幅 * 比率2
                Dim 幅2_3 As Decimal = 基準幅 * (比率2 + 比率3)
                Dim 幅2_3_3 As Decimal = 基準幅 * (比率2 + 比率3 + 比率3)

                e.Graphics.DrawLine(点線, セル左 + 幅2, セル上, セル左 + 幅2, セル下)
                e.Graphics.DrawLine(点線, セル左 + 幅2_3, セル上, セル左 + 幅2_3, セル下)
                e.Graphics.DrawLine(点線, セル左 + 幅2_3_3, セル上, セル左 + 幅2_3_3, セル下)


        End Select

    End Sub
    ''' <summary>
    ''' Overlays the budget quantity, read from column _数量列1 of the same row, in yellow-green in the
    ''' top half of the cell being painted, which is the 数量列0 cell.
    ''' </summary>
    Private Sub オーナードロー予算数量文字列(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)


        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height

        Dim 幅前半 As Decimal = 基準幅 * 比率1

        Dim 数量 As Decimal
        Dim 序数 As Integer = 参親父._数量列1
        Dim 予算セル数量 As DataGridViewCell = Me(序数, 行)
        ' An empty budget value leaves the cell without an overlay.
        If IsNothing(予算セル数量.Value) Then Exit Sub
        If 予算セル数量.Value = "" Then Exit Sub

        数量 = CDec(予算セル数量.Value)


        Dim 幅 As Decimal = e.CellBounds.Width
        ' Only half the cell height is used, together with smaller insets than the main quantity
        ' (0.75 and 2), so the budget figure stays in the upper half.
        Dim 高さ As Decimal = CDec(e.CellBounds.Height / 2)

        Dim 整数文字列 As String = Fix(数量).ToString("#,0")
        If 数量 < 0 And Fix(数量) = 0 Then 整数文字列 = "-" & 整数文字列

        Dim kk As Single = 1
        Dim kk2 As Single = 0.75
        Dim kk3 As Single = 2

        Dim 数量矩形前半上 As Rectangle = New Rectangle(CInt(セル左), CInt(セル上), CInt(幅前半 - kk), CInt(高さ - kk3))
        Dim 数量矩形後半上 As Rectangle = New Rectangle(CInt(セル左 + 幅前半 - kk2), CInt(セル上), CInt(幅 - 幅前半), CInt(高さ - kk3))

        Dim 小数文字列 As String = Math.Abs(数量 - Fix(数量)).ToString("0.000")
        Dim 小数の後 As String = 小数文字列.TrimEnd("0"c)
        小数の後 = 文字列取得_削る文頭(小数の後, 2, False)

        Dim vbフォント As Font = 参親父.アプリ設定.フォント_画面数字
        Dim sf As New StringFormat

        sf.Alignment = StringAlignment.Far
        sf.LineAlignment = StringAlignment.Far

        Dim 数量ブラシカラー As Color = Color.YellowGreen

        Dim 数量ブラシ1 As Brush = New SolidBrush(数量ブラシカラー)
        e.Graphics.DrawString(整数文字列, vbフォント, 数量ブラシ1, 数量矩形前半上, sf)
        If 小数の後.Length > 0 Then
            sf.Alignment = StringAlignment.Near
            e.Graphics.DrawString(小数の後, vbフォント, 数量ブラシ1, 数量矩形後半上, sf)
        End If
        数量ブラシ1.Dispose()
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a heavy vertical line on the left edge of the first column of each block. Grey is used
    ''' for set 0 and pale green for set 1.
    ''' </summary>
    Private Sub オーナードロー大区切り線(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)

        Dim セル上 As Decimal = e.CellBounds.Y
        Dim セル左 As Decimal = e.CellBounds.X
        Dim セル右 As Decimal = セル左 + e.CellBounds.Width
        Dim セル下 As Decimal = セル上 + e.CellBounds.Height

        Dim 単位列0 As Integer = 参親父._単位列0
        Dim 数量列0 As Integer = 参親父._数量列0
        Dim 単位列1 As Integer = 参親父._単位列1
        Dim 数量列1 As Integer = 参親父._数量列1

        ' With -1 the lines go on the quantity columns, and with 0 on the unit columns. Any other
        ' setting value draws no separator.
        Select Case 参親父.アプリ設定.帳票設定_レイアウト_項目並び順_数量左です
            Case -1
                Dim 幅2つに分ける線 As Pen
                Select Case 列
                    Case 数量列0
                        幅2つに分ける線 = New Pen(Color.DarkGray, 2)
                        e.Graphics.DrawLine(幅2つに分ける線, セル左, セル上, セル左, セル下)
                        幅2つに分ける線.Dispose()
                    Case 数量列1
                        Dim 幅2つに分ける線2 As Pen = New Pen(Color.PaleGreen, 4)
                        e.Graphics.DrawLine(幅2つに分ける線2, セル左, セル上, セル左, セル下)
                        幅2つに分ける線2.Dispose()
                End Select
            Case 0
                Select Case 列
                    Case 単位列0
                        Dim 幅2つに分ける線 As Pen = New Pen(Color.DarkGray, 4)
                        e.Graphics.DrawLine(幅2つに分ける線, セル左, セル上, セル左, セル下)
                        幅2つに分ける線.Dispose()
                    Case 単位列1
                        Dim 幅2つに分ける線2 As Pen = New Pen(Color.PaleGreen, 4)
                        e.Graphics.DrawLine(幅2つに分ける線2, セル左, セル上, セル左, セル下)
                        幅2つに分ける線2.Dispose()
                End Select
        End Select

    End Sub

#End Region


#Region "オーナードロー_CellPainting"

    ''' <summary>
    ''' Dispatches custom drawing for each cell. Column headers at index -1 get their own routine
    ''' only for columns 16 and 21. Row-header cells with a negative column index are left to the
    ''' grid.
    ''' </summary>
    Private Sub 表画面クラス_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles Me.CellPainting
        If e.ColumnIndex < 0 Then Exit Sub

        If e.RowIndex = -1 Then     '項目欄
            Select Case e.ColumnIndex
                Case 16, 21         ' 予算数量、予算金額
                    オーナードロー項目行(sender, e)
            End Select
            Exit Sub
        End If


        ' Catches any other negative row index after the header row has been handled.
        If e.RowIndex < 0 Then Exit Sub

        Dim 列 As Integer = e.ColumnIndex
        Dim 行 As Integer = e.RowIndex
        Dim セル As DataGridViewCell = Me(e.ColumnIndex, e.RowIndex)

        Dim 単位列0 As Integer = 参親父._単位列0
        Dim 数量列0 As Integer = 参親父._数量列0
        Dim 単位列1 As Integer = 参親父._単位列1
        Dim 数量列1 As Integer = 参親父._数量列1

        Dim 実体作成済 As Boolean = False

        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            ' Custom drawing happens only when the grid asks for the background. Otherwise Handled
            ' stays False and the grid paints the cell itself.
            If (e.PaintParts And DataGridViewPaintParts.Background) = DataGridViewPaintParts.Background Then
                ' Paint the background of the cell.
                Dim 塗り指定 As DataGridViewPaintParts = e.PaintParts And (DataGridViewPaintParts.Background Or DataGridViewPaintParts.SelectionBackground)
                ' Background and selection background go down first, so every overlay after this
                ' is drawn on top of them.
                e.Paint(e.ClipBounds, 塗り指定)


                Dim セル上 As Decimal = e.CellBounds.Y
                Dim セル左 As Decimal = e.CellBounds.X
                Dim セル右 As Decimal = セル左 + e.CellBounds.Width
                Dim セル下 As Decimal = セル上 + e.CellBounds.Height

                オーナードロー改頁(sender, e)


                ' Select Case takes the first matching Case. If 数量列0 or 数量列1 equals one of 11, 12,
                ' 17, 22 or 15, 16, 20, 21, the earlier branch wins and the later one is not
                ' reached.
                Select Case 列
                    Case 0
                        オーナードロー行ヘッダー(sender, e)
                    Case 宣言.表1.表_MM行属性列
                        オーナードロー行属性列(sender, e)
                    Case 11, 12
                        実体作成済 = True    '' 実体は消さない
                        ' A "1" in column 7 makes the text in columns 11 and 12 span both cells.
                        ' Otherwise each cell draws its own value.
                        Dim セル701 As DataGridViewCell = Me(7, 行)
                        If セル701.Value = "1" Then
                            Debug.Print("オーナードロー文字列枠はみだし　呼び出し")
                            オーナードロー文字列枠はみだし(sender, e)

                        Else
                            オーナードロー文字列枠(sender, e)
                        End If

                    Case 17, 22
                        実体作成済 = True   '' 実体は消さない
                        オーナードロー文字列枠(sender, e)
                    Case 数量列0, 数量列1
                        実体作成済 = True   '' 実体は消さない
                        オーナードロー数量枠_区切線とも(sender, e)

                    Case 15, 16, 20, 21
                        オーナードロー桁区切り線(sender, e)


                End Select

                ' Budget overlays are drawn only while the setting is -1. Columns 15 and 16 use
                ' オーナードロー_セル内予算文字描画 and 数量列0 gets the budget quantity.
                If 参親父.ポプリ設定.画面設定_予算金額も表示する = -1 Then       ' 初期値は-1 0だと表示してない
                    '' 金額の数字は計算で求めているから、消さなくていい
                    Select Case 列
                        Case 数量列0
                            オーナードロー予算数量文字列(sender, e)

                        Case 15
                            オーナードロー_セル内予算文字描画(sender, e)
                        Case 16
                            オーナードロー_セル内予算文字描画(sender, e)
                    End Select
                End If

                オーナードロー大区切り線(sender, e)

                ' For the listed columns, the remaining parts are painted without the border and
                ' without the cell's own text, which the custom drawing replaces. All other columns
                ' get every part not yet painted. Handled stops the grid from painting the cell
                ' again over the custom drawing.
                If 実体作成済 Then
                    ' The parts already painted are excluded as well, so the background is not
                    ' painted a second time over the overlays.
                    Dim 塗り除く指定 As DataGridViewPaintParts = ((e.PaintParts And Not 塗り指定) And Not DataGridViewPaintParts.Border And Not DataGridViewPaintParts.ContentForeground)
                    e.Paint(e.ClipBounds, 塗り除く指定)
                    e.Handled = True
                Else
                    Dim 塗り除く指定 As DataGridViewPaintParts = (e.PaintParts And Not 塗り指定)
                    e.Paint(e.ClipBounds, 塗り除く指定)
                    e.Handled = True
                End If
            End If
        End If

    End Sub


#End Region

End Class
