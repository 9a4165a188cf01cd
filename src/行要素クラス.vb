''' <summary>
''' Represents one row of a sheet that keeps two parallel value sides, indexed 0 and 1, for unit,
''' quantity, unit price, directly entered amount, remark and formula text, plus shared symbol, name
''' and spec text. The row kind in パブ行属性 governs nearly every accessor: blank rows read as empty
''' text and drop writes, only normal and 代価 rows store units, and _金額_積立用_丸め済 computes each kind's
''' amount. For 親行 and 代価行 that amount comes from a child node found through 子明細ID and the 親父クラス
''' argument. Cell edits arrive through 外部からの文字列セット, which consults 読取専用 first, maps column numbers
''' to fields and mirrors the value onto the other side when the 連動入力 setting says so. 属性セット
''' switches the kind, using the 初期化 methods to clear or keep fields first, so the order of
''' clearing, setting the kind and writing text matters.
''' </summary>
<Serializable()> Public Class 行要素クラス

    ''' <summary>
    ''' Per-cell format entries; the constructor creates the list, and 書式_縮小表示する_列指定 and 書式あります_列指定
    ''' search its 実体書式リスト by column kind.
    ''' </summary>
    Public セル書式リストくん As セル書式リストクラス
    Public パブ行属性 As 行属性

    ''' <summary>
    ''' Reset to -1 whenever the row is blanked or retyped through the initializers.
    ''' </summary>
    Public 親ノードID As Integer = -1
    ''' <summary>
    ''' Link to a child node looked up with 親父クラス.指定ノード. The default -2 and any value of zero or
    ''' below count as no child for the output-setting property and 子明細あります, while the amount
    ''' calculation skips only negative values and the unit-price display skips only -2.
    ''' </summary>
    Public 子明細ID As Integer = -2

    Public ふせん1から8 As Integer = 0
    Public 行ID As Integer = -1

    Public 下と結合する As Boolean = False
    Public 上と結合する As Boolean = False


    ''' <summary>
    ''' Stores the ID and kind and creates an empty format list, so the format queries find a list
    ''' object on a new row; text and value fields start from their field initializers.
    ''' </summary>
    Public Sub New(引ID As Integer, 引属性 As 行属性)
        行ID = 引ID
        パブ行属性 = 引属性
        セル書式リストくん = New セル書式リストクラス
    End Sub


    ''' <summary>
    ''' Being the Default property, it can be read as row(親父). Returns 子明細出力設定.出力しない when 子明細ID is
    ''' zero or negative or the lookup finds no node, otherwise the child node's own 子明細出力設定; the
    ''' row stores no output setting of its own.
    ''' </summary>
    Default Public ReadOnly Property パブ子明細出力設定(引親父 As 親父クラス) As 子明細出力設定
        Get
            If 子明細ID <= 0 Then Return 子明細出力設定.出力しない
            Dim ん1 = 引親父.指定ノード(子明細ID)
            If IsNothing(ん1) Then Return 子明細出力設定.出力しない
            Return ん1.子明細出力設定
        End Get
    End Property

    ''' <summary>
    ''' The initializers set these to Nothing rather than "", which is why each getter turns Nothing
    ''' back into "".
    ''' </summary>
    Dim プラ記号 As String = ""
    Dim プラ名称 As String = ""
    Dim プラ仕様 As String = ""

    ''' <summary>
    ''' While the row is B空白行 the getter returns "" and the setter discards the value without
    ''' touching プラ記号; _名称 and _仕様 follow the same rule. Code that writes text right after blanking
    ''' the row must therefore change パブ行属性 first.
    ''' </summary>
    Public Property _記号 As String
        Get
            Select Case パブ行属性
                Case 行属性.B空白行 : Return ""
            End Select
            If IsNothing(プラ記号) Then Return ""
            Return プラ記号
        End Get
        Set(value As String)
            Select Case パブ行属性
                Case 行属性.B空白行 : Exit Property
            End Select
            プラ記号 = value
        End Set
    End Property
    Public Property _名称 As String
        Get
            Select Case パブ行属性
                Case 行属性.B空白行 : Return ""
            End Select
            If IsNothing(プラ名称) Then Return ""
            Return プラ名称
        End Get
        Set(value As String)
            Select Case パブ行属性
                Case 行属性.B空白行 : Exit Property
            End Select
            プラ名称 = value
        End Set
    End Property
    Public Property _仕様 As String
        Get
            Select Case パブ行属性
                Case 行属性.B空白行 : Return ""
            End Select
            If IsNothing(プラ仕様) Then Return ""
            Return プラ仕様
        End Get
        Set(value As String)
            Select Case パブ行属性
                Case 行属性.B空白行 : Exit Property
            End Select
            プラ仕様 = value
        End Set
    End Property

    ''' <summary>
    ''' Suffixes 0 and 1 are the two value sides addressed by the 引0から1 and 引0から3 indices. Side 1's
    ''' unit and remark start as Nothing, unlike side 0, and the Decimal fields become 0 when the
    ''' initializers assign Nothing to them.
    ''' </summary>
    Dim プラ単位0 As String = ""
    Dim プラ単位1 As String = Nothing
    Dim プラ数量0 As Decimal = 0
    Dim プラ数量1 As Decimal = 0
    Dim プラ単価0 As Decimal = 0
    Dim プラ単価1 As Decimal = 0
    Dim プラ金額直接指定0 As Decimal = 0
    Dim プラ金額直接指定1 As Decimal = 0
    Dim プラ備考0 As String = ""
    Dim プラ備考1 As String = Nothing

    ''' <summary>
    ''' An index other than 0 or 1 matches no case, so the getter ends without Return and yields 0,
    ''' the Decimal default; the two properties below behave the same way.
    ''' </summary>
    ReadOnly Property _数量_読取専用(引0から1 As Integer) As Decimal
        Get
            Select Case 引0から1
                Case 0 : Return プラ数量0
                Case 1 : Return プラ数量1
            End Select
        End Get
    End Property
    ReadOnly Property _単価_読取専用(引0から1 As Integer) As Decimal
        Get
            Select Case 引0から1
                Case 0 : Return プラ単価0
                Case 1 : Return プラ単価1
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Returns the stored direct amount for either side without looking at the row kind.
    ''' </summary>
    ReadOnly Property _金額_読取専用_値引行専用(引0から1 As Integer) As Decimal
        Get
            Select Case 引0から1
                Case 0 : Return プラ金額直接指定0
                Case 1 : Return プラ金額直接指定1
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Expression text entered for a value, kept beside the computed number. 外部からの文字列セット fills it
    ''' when the entry was not a plain number and empties it otherwise; 数値編集用文字列 hands it back for
    ''' editing and 判定_文字列計算式です reports whether it is set.
    ''' </summary>
    Dim プラ数量計算式0 As String = ""
    Dim プラ数量計算式1 As String = ""
    Dim プラ単価計算式0 As String = ""
    Dim プラ単価計算式1 As String = ""
    Dim プラ金額計算式0 As String = ""
    Dim プラ金額計算式1 As String = ""

    Public 名称と仕様を連結する As Boolean = False
    Public 次行と連結する As Boolean = False


    ''' <summary>
    ''' Makes the row B空白行, resets both IDs to their defaults and sets all text, unit, quantity,
    ''' price, direct amount and remark fields to Nothing, which leaves the Decimal ones at 0. The
    ''' formula strings and セル書式リストくん are left as they are.
    ''' </summary>
    Public Sub 初期化_文字書式属性削除_空白行にする()
        パブ行属性 = 行属性.B空白行

        親ノードID = -1
        子明細ID = -2


        プラ記号 = Nothing
        プラ名称 = Nothing
        プラ仕様 = Nothing
        プラ単位0 = Nothing
        プラ単位1 = Nothing
        プラ数量0 = Nothing
        プラ数量1 = Nothing
        プラ単価0 = Nothing
        プラ単価1 = Nothing
        プラ金額直接指定0 = Nothing
        プラ金額直接指定1 = Nothing


        プラ備考0 = Nothing
        プラ備考1 = Nothing
    End Sub
    ''' <summary>
    ''' Clears the same text and value fields as the method above but keeps パブ行属性, both IDs and the
    ''' formula strings.
    ''' </summary>
    Public Sub 初期化_文字削除のみ_書式属性そのまま()

        プラ記号 = Nothing
        プラ名称 = Nothing
        プラ仕様 = Nothing
        プラ単位0 = Nothing
        プラ単位1 = Nothing
        プラ数量0 = Nothing
        プラ数量1 = Nothing
        プラ単価0 = Nothing
        プラ単価1 = Nothing
        プラ金額直接指定0 = Nothing
        プラ金額直接指定1 = Nothing
        プラ備考0 = Nothing
        プラ備考1 = Nothing
    End Sub
    ''' <summary>
    ''' Keeps symbol, name, spec and remarks but leaves the type blank; values and their formula
    ''' strings are cleared. Callers set the real type afterwards.
    ''' </summary>
    Public Sub 初期化_文字そのまま_属性空白行()
        パブ行属性 = 行属性.B空白行

        親ノードID = -1

        子明細ID = -2


        プラ単位0 = Nothing
        プラ単位1 = Nothing
        プラ数量0 = Nothing
        プラ数量1 = Nothing
        プラ単価0 = Nothing
        プラ単価1 = Nothing
        プラ金額直接指定0 = Nothing
        プラ金額直接指定1 = Nothing
        プラ数量計算式0 = ""
        プラ数量計算式1 = ""
        プラ単価計算式0 = ""
        プラ単価計算式1 = ""
        プラ金額計算式0 = ""
        プラ金額計算式1 = ""
    End Sub

    ''' <summary>
    ''' The column is translated to a 列種別 through 引親父 before any null check, so 引親父 is needed even
    ''' for a row without formats. Returns True as soon as an entry of that column kind has 文字縮小する
    ''' set; a missing or empty list gives False.
    ''' </summary>
    ReadOnly Property 書式_縮小表示する_列指定(仮列 As Integer, 引親父 As 親父クラス) As Boolean
        Get
            Dim 今列 As 列種別 = 引親父.列番号_から_列種別取得(仮列)
            If IsNothing(セル書式リストくん) Then Return False
            If IsNothing(セル書式リストくん.実体書式リスト) Then Return False
            If セル書式リストくん.実体書式リスト.Count = 0 Then Return False
            For Each 書式 As セル書式クラス In セル書式リストくん.実体書式リスト
                If 今列 = 書式.列種 Then If 書式.文字縮小する Then Return True
            Next
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns True on the first entry whose 列種 matches the column's kind, whatever that entry's
    ''' settings are; no match gives False.
    ''' </summary>
    ReadOnly Property 書式あります_列指定(仮列 As Integer, 引親父 As 親父クラス) As Boolean
        Get
            Dim 今列 As 列種別 = 引親父.列番号_から_列種別取得(仮列)
            If IsNothing(セル書式リストくん) Then Return False
            For Each 書式 As セル書式クラス In セル書式リストくん.実体書式リスト
                If 今列 = 書式.列種 Then Return True
            Next
            Return False
        End Get
    End Property


    ''' <summary>
    ''' Returns True when the kind changed and False when it did not: the same kind, a row that is
    ''' already Cタイトル行, or a kind with no case here, such as M消費税行. Each branch first clears what
    ''' the new kind cannot use, then sets パブ行属性 and seeds any default text.
    ''' </summary>
    Public Function 属性セット(引変更後行属性 As 行属性, ByRef 引親父 As 親父クラス, ByRef 引親ノード As ノードクラス) As Boolean

        If 引変更後行属性 = Me.パブ行属性 Then Return False

        ' A title row stays a title row: a message box is shown and nothing is changed.
        If パブ行属性 = 行属性.Cタイトル行 Then
            MsgBox("タイトル行は変更できません")
            Return False
        End If
        Select Case 引変更後行属性
            Case 行属性.B空白行
                Me.初期化_文字書式属性削除_空白行にする()
                Me.パブ行属性 = 行属性.B空白行
                Return True

            Case 行属性.Cタイトル行

                ' The kind is set before the text setters because those setters drop writes while
                ' the row is B空白行; done the other way round, a blank row turned into a title would
                ' stay empty. Title symbol, name, spec and both remarks are copied from 引親ノード.
                Me.パブ行属性 = 行属性.Cタイトル行
                _記号 = 引親ノード._タイトル記号
                _名称 = 引親ノード._タイトル名称
                _仕様 = 引親ノード._タイトル仕様
                _備考(0) = 引親ノード.タイトル備考(0)
                _備考(1) = 引親ノード.タイトル備考(1)

                Return True

            Case 行属性.D文字行
                ' Both IDs go back to their defaults, so a former 親行 or 代価行 loses its child link.
                Me.初期化_文字そのまま_属性空白行()
                Me.パブ行属性 = 行属性.D文字行

                Return True
            Case 行属性.E通常行
                Me.初期化_文字そのまま_属性空白行()
                Me.パブ行属性 = 行属性.E通常行
                Return True
            Case 行属性.F値引行
                ' The amount is read while the row still has its old kind and values, because the
                ' initializer call next zeroes them. Example: a normal row with 単価0 1,200 and 数量0
                ' 3 gives 3,600 after 整数丸め, which becomes プラ金額直接指定0 while price and quantity drop
                ' to 0. Passing False reads child values without a full recompute.
                Dim 元金額0 As Long = Me._金額_積立用_丸め済(0, 引親父, False)
                Dim 元金額1 As Long = Me._金額_積立用_丸め済(1, 引親父, False)
                Me.初期化_文字そのまま_属性空白行()
                Me.パブ行属性 = 行属性.F値引行
                If IsNothing(元金額0) Then Me.プラ金額直接指定0 = 0 Else Me.プラ金額直接指定0 = 元金額0
                If IsNothing(元金額1) Then Me.プラ金額直接指定1 = 0 Else Me.プラ金額直接指定1 = 元金額1
                Return True
            Case 行属性.G親行
                ' Between 親行 and 代価行 the text, units and child link are kept and only both
                ' quantities are set to 1; from any other kind the values are cleared and 子明細ID
                ' goes to -2, so the amount stays 0 until a child is linked.
                If Me.パブ行属性 = 行属性.H代価行 Then
                    Me.パブ行属性 = 行属性.G親行
                    Me.プラ数量0 = 1
                    Me.プラ数量1 = 1
                    Return True
                Else
                    Me.初期化_文字そのまま_属性空白行()
                    Me.パブ行属性 = 行属性.G親行
                    Return True
                End If
            Case 行属性.H代価行
                ' Example: a 親行 whose child node reports 12,000 becomes a 代価行 with quantity 1, so
                ' its amount stays 1 × 12,000 = 12,000 until the quantity is edited.
                If Me.パブ行属性 = 行属性.G親行 Then
                    Me.パブ行属性 = 行属性.H代価行
                    Me.プラ数量0 = 1
                    Me.プラ数量1 = 1
                    Return True
                Else
                    Me.初期化_文字そのまま_属性空白行()
                    Me.パブ行属性 = 行属性.H代価行
                    Return True

                End If
            Case 行属性.I小小計
                ' Subtotal kinds drop all text and values; the kind is set before writing the
                ' default name from アプリ設定 because the cleared row is B空白行 and _名称 would discard
                ' the write.
                Me.初期化_文字書式属性削除_空白行にする()
                Me.パブ行属性 = 行属性.I小小計
                Me._名称 = 引親父.アプリ設定.デフォ文字列_小小計

                Return True
            Case 行属性.J小計
                Me.初期化_文字書式属性削除_空白行にする()
                Me.パブ行属性 = 行属性.J小計
                Me._名称 = 引親父.アプリ設定.デフォ文字列_小計
                Return True
            Case 行属性.K中計
                Me.初期化_文字書式属性削除_空白行にする()
                Me.パブ行属性 = 行属性.K中計
                Me._名称 = 引親父.アプリ設定.デフォ文字列_中計
                Return True
            Case 行属性.L合計
                ' No duplicate check for 合計 rows is made in this method; the debug line only
                ' records that the caller is expected to have made one.
                Debug.Print("ノードクラスでここに来る前に合計の重複ないように処理されているべきものです")
                Me.初期化_文字書式属性削除_空白行にする()
                Me.パブ行属性 = 行属性.L合計
                ' Example: with title symbol "A" the name becomes "A . " followed by the default
                ' total text; an empty symbol gives the default text alone.
                If 引親ノード._タイトル記号 = "" Then
                    Me._名称 = 引親父.アプリ設定.デフォ文字列_合計
                Else
                    Me._名称 = 引親ノード._タイトル記号 & " . " & 引親父.アプリ設定.デフォ文字列_合計
                End If
                Return True
            ' Same naming rule as 合計, using the 改め計 default text.
            Case 行属性.N改計行
                Me.初期化_文字書式属性削除_空白行にする()
                Me.パブ行属性 = 行属性.N改計行
                If 引親ノード._タイトル記号 = "" Then
                    Me._名称 = 引親父.アプリ設定.デフォ文字列_改め計
                Else
                    Me._名称 = 引親ノード._タイトル記号 & " . " & 引親父.アプリ設定.デフォ文字列_改め計
                End If
                Return True
            ' The row is left unchanged for any kind not handled above.
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Normal rows show the stored price for side 0 or 1, "" for a lump-sum line and "0" for
    ''' indices 2 and 3; 代価行 show the linked child node's value for the index; all other kinds show
    ''' "". The number is rounded by 引親父.整数丸め and formatted with "#,0", so 12345 becomes "12,345".
    ''' </summary>
    ReadOnly Property _単価_表示用(ByVal 引0から3 As Integer, ByVal 引親父 As 親父クラス) As String
        Get
            Dim ret As String
            Dim ダミー数 As Decimal = 0
            Select Case パブ行属性

                Case 行属性.E通常行

                    Select Case 引0から3
                        Case 0
                            If IsNothing(プラ単価0) Then
                                ダミー数 = 0
                            Else
                                If Me._一式行です(引0から3, 引親父) Then Return ""
                                ダミー数 = プラ単価0
                            End If
                        Case 1
                            If IsNothing(プラ単価1) Then
                                ダミー数 = 0
                            Else
                                If Me._一式行です(引0から3, 引親父) Then Return ""
                                ダミー数 = プラ単価1
                            End If
                    End Select

                Case 行属性.H代価行

                    ' Only -2 skips the lookup here; a node that is not found also gives 0.
                    If IsNothing(子明細ID) Then ダミー数 = 0
                    If 子明細ID = 0 Then ダミー数 = 0
                    If 子明細ID = -2 Then
                        ダミー数 = 0
                    Else
                        Dim 子明細ノード As ノードクラス = 引親父.指定ノード(子明細ID)
                        If Not IsNothing(子明細ノード) Then
                            ダミー数 = 子明細ノード(引0から3, 引親父)
                        Else
                            ダミー数 = 0
                        End If
                    End If

                Case Else
                    Return ""
            End Select
            ' Example with setting 1: -12345 is formatted as "-12,345" and then shown as
            ' "△12,345"; setting 2 uses ▲, and 0 or any other value keeps the minus sign.
            ret = 引親父.整数丸め(ダミー数).ToString("#,0")
            Select Case 引親父.アプリ設定.帳票設定_出力設定_マイナス表記
                Case 0
                Case 1
                    ret = ret.Replace("-", "△")
                Case 2
                    ret = ret.Replace("-", "▲")
            End Select
            Return ret

        End Get
    End Property
    ''' <summary>
    ''' The Decimal quantity is returned through the String result, so 数量0 2.5 gives "2.5" and an
    ''' index other than 0 or 1 gives "". 親行 show "1" and kinds other than normal, 代価 and 親行 show
    ''' "". _一式行です converts this text back to a number.
    ''' </summary>
    ReadOnly Property _数量_表示用(ByVal 引0から3 As Integer, ByVal 引親父 As 親父クラス) As String
        Get
            Select Case パブ行属性
                Case 行属性.E通常行, 行属性.H代価行
                    Select Case 引0から3
                        Case 0
                            If IsNothing(プラ数量0) Then
                                Return 0
                            Else
                                Return プラ数量0
                            End If
                        Case 1
                            If IsNothing(プラ数量1) Then
                                Return 0
                            Else
                                Return プラ数量1
                            End If
                    End Select

                Case 行属性.G親行
                    Return 1
                Case Else
                    Return ""
            End Select
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Blank rows read "" and ignore writes. The getter treats any index other than 0 as side 1,
    ''' while the setter ignores indices other than 0 and 1.
    ''' </summary>
    Public Property _備考(ByVal 引0から1 As Integer) As String
        Get
            Select Case パブ行属性
                Case 行属性.B空白行 : Return ""
            End Select
            Select Case 引0から1
                Case 0
                    If IsNothing(プラ備考0) Then Return "" Else Return プラ備考0
                Case Else
                    If IsNothing(プラ備考1) Then Return "" Else Return プラ備考1
            End Select
        End Get
        Set(value As String)
            Select Case パブ行属性
                Case 行属性.B空白行 : Exit Property
            End Select
            Select Case 引0から1
                Case 0 : プラ備考0 = value.ToString
                Case 1 : プラ備考1 = value.ToString
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Units exist only on normal and 代価 rows, which read and write the stored side, with Nothing
    ''' read as "". 親行 read a fixed "式" that is never stored, and every other kind reads Nothing and
    ''' drops writes. The getter sends any index other than 0 to side 1.
    ''' </summary>
    Public Property _単位(引0から1 As Integer) As String
        Get
            Select Case パブ行属性
                Case 行属性.B空白行, 行属性.Cタイトル行, 行属性.D文字行 : Return Nothing
                Case 行属性.E通常行, 行属性.H代価行
                Case 行属性.F値引行 : Return Nothing
                Case 行属性.G親行 : Return "式"
                Case 行属性.I小小計, 行属性.J小計, 行属性.K中計 : Return Nothing
                Case 行属性.L合計 : Return Nothing
                Case 行属性.M消費税行 : Return Nothing
                Case 行属性.N改計行 : Return Nothing
                Case Else : Return Nothing
            End Select
            Select Case 引0から1
                Case 0 : If IsNothing(プラ単位0) Then Return "" Else Return プラ単位0
                Case Else : If IsNothing(プラ単位1) Then Return "" Else Return プラ単位1
            End Select
        End Get
        Set(Value As String)
            Select Case パブ行属性
                Case 行属性.Cタイトル行 : Exit Property
                Case 行属性.B空白行 : Exit Property
                Case 行属性.D文字行 : Exit Property
                Case 行属性.E通常行, 行属性.H代価行
                Case 行属性.F値引行 : Exit Property
                Case 行属性.G親行 : Exit Property
                Case 行属性.I小小計, 行属性.J小計, 行属性.K中計 : Exit Property
                Case 行属性.L合計 : Exit Property
                Case 行属性.M消費税行 : Exit Property
                Case 行属性.N改計行 : Exit Property
                Case Else : Exit Property
            End Select
            Select Case 引0から1
                Case 0 : プラ単位0 = Value
                Case 1 : プラ単位1 = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Columns come partly from 引親父 (unit and quantity of each side) and partly as fixed numbers:
    ''' 10 to 12 for symbol, name and spec, 15 and 20 for unit price, 16 and 21 for amount, 17 and
    ''' 22 for remarks, as mapped in 外部からの文字列セット and 判定_文字列計算式です. Text, unit and remark columns are
    ''' editable for every kind; any column not listed is read-only.
    ''' </summary>
    Public ReadOnly Property 読取専用(仮列 As Integer, 引親父 As 親父クラス) As Boolean
        Get
            Dim 見積単位列 As Integer = 引親父._単位列0
            Dim 見積数量列 As Integer = 引親父._数量列0
            Dim 予算単位列 As Integer = 引親父._単位列1
            Dim 予算数量列 As Integer = 引親父._数量列1
            Select Case 仮列
                Case 10, 11, 12
                    Return False
                Case 見積単位列, 17, 予算単位列, 22
                    Return False
                Case 見積数量列, 予算数量列
                    Select Case パブ行属性
                        Case 行属性.B空白行, 行属性.D文字行, 行属性.E通常行, 行属性.H代価行
                            Return False
                        Case Else
                            Return True
                    End Select
                ' Unit price accepts input on blank, text and normal rows; 代価行 display their price
                ' from the child node instead.
                Case 15, 20
                    Select Case パブ行属性
                        Case 行属性.B空白行, 行属性.D文字行, 行属性.E通常行 : Return False
                        Case Else : Return True
                    End Select
                Case 16, 21
                    Select Case パブ行属性
                        Case 行属性.B空白行, 行属性.D文字行 : Return False
                        ' A normal row's amount column opens only for a lump-sum line on that
                        ' side, and 外部からの文字列セット then writes the entry into the price. Example:
                        ' quantity 1 and unit "式" on side 0 make column 16 editable, and typing
                        ' 50,000 sets プラ単価0 to 50,000, so the amount is 1 × 50,000.
                        Case 行属性.E通常行
                            Dim 仮々列 As Integer
                            Select Case 仮列
                                Case 16 : 仮々列 = 0
                                Case 21 : 仮々列 = 1
                            End Select
                            If Me._一式行です(仮々列, 引親父) Then Return False
                            Return True
                        Case 行属性.F値引行 : Return False
                        Case Else : Return True
                    End Select

            End Select
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns the whole-number amount a row adds to totals, per side: price × quantity for normal
    ''' rows, the direct amount for discount rows, the child node's value for 親行 and quantity ×
    ''' child value for 代価行; title, text, blank, tax and total kinds give 0. フル計算です True asks the
    ''' child for 起動時処理_合計フル更新 instead of its default property.
    ''' </summary>
    Public Function _金額_積立用_丸め済(ByVal 引0から3 As Integer, ByRef 引親父 As 親父クラス, ByVal フル計算です As Boolean) As Long

        Dim ダミー数 As Decimal = 0
        Select Case パブ行属性
            Case 行属性.B空白行, 行属性.Cタイトル行,
                 行属性.D文字行, 行属性.M消費税行
                Return 0
            Case 行属性.E通常行
                ' A Decimal multiplication that overflows throws, and the handler then returns
                ' 1111111111111111 directly, skipping 整数丸め. Example without overflow: 単価0 2,500 ×
                ' 数量0 1.5 gives 3,750; indices 2 and 3 give 0 for normal rows.
                Try
                    Select Case 引0から3
                        Case 0
                            ダミー数 = プラ単価0 * プラ数量0
                        Case 1
                            ダミー数 = プラ単価1 * プラ数量1
                    End Select
                    If ダミー数 > 100000000000000 Then
                        ダミー数 = 1111111111111111
                    End If
                Catch ex As Exception
                    Return 1111111111111111
                End Try
            Case 行属性.F値引行
                Select Case 引0から3
                    Case 0
                        ダミー数 = プラ金額直接指定0
                    Case 1
                        ダミー数 = プラ金額直接指定1
                End Select
            ' A negative 子明細ID gives 0 before the lookup; otherwise the found node's value for the
            ' same index becomes the amount.
            Case 行属性.G親行
                If IsNothing(子明細ID) Then Return 0
                If 子明細ID < 0 Then Return 0
                Dim 子明細ノード = 引親父.指定ノード(子明細ID)
                If フル計算です Then
                    ダミー数 = 子明細ノード.起動時処理_合計フル更新(引0から3, 引親父)
                Else
                    ダミー数 = 子明細ノード(引0から3, 引親父)
                End If
            ' Example: quantity 3 and a child value of 12,000 give 36,000; indices 2 and 3 leave
            ' the quantity at 0 and so give 0.
            Case 行属性.H代価行
                If IsNothing(子明細ID) Then Return 0
                If 子明細ID < 0 Then Return 0
                Dim 子明細ノード = 引親父.指定ノード(子明細ID)
                Dim ダミー量 As Decimal = 0
                Select Case 引0から3
                    Case 0 : ダミー量 = プラ数量0
                    Case 1 : ダミー量 = プラ数量1
                End Select
                If フル計算です Then
                    ダミー数 = ダミー量 * 子明細ノード.起動時処理_合計フル更新(引0から3, 引親父)
                Else
                    ダミー数 = ダミー量 * 子明細ノード(引0から3, 引親父)
                End If
            ' Total-type rows contribute 0 through this method.
            Case 行属性.L合計
                Return 0
            Case 行属性.J小計
                Return 0
            Case 行属性.I小小計
                Return 0
            Case 行属性.K中計
                Return 0
            Case 行属性.N改計行
                Return 0
        End Select
        ' Every result above 100,000,000,000,000, discount and child-based amounts included, is
        ' replaced by 1111111111111111 before rounding; negative results are not capped.
        If ダミー数 > 100000000000000 Then
            ダミー数 = 1111111111111111
        End If
        Return 引親父.整数丸め(ダミー数)

    End Function

    ''' <summary>
    ''' True only for a positive ID; for zero or a negative ID the getter ends without Return and
    ''' yields False, the Boolean default.
    ''' </summary>
    ReadOnly Property 子明細あります() As Boolean
        Get
            If IsNothing(子明細ID) Then Return False
            If 子明細ID > 0 Then Return True
        End Get
    End Property

    ''' <summary>
    ''' A lump-sum line is a normal row whose quantity on that side reads as 1 and whose unit is
    ''' "式". Example: 数量0 1 with 単位0 "式" gives True; 数量0 2, or unit "m", gives False. _単価_表示用 uses
    ''' it to hide the price and 読取専用 to open the amount column.
    ''' </summary>
    Public ReadOnly Property _一式行です(ByVal 引0から1 As Integer, 引親父 As 親父クラス) As Boolean
        Get
            If パブ行属性 <> 行属性.E通常行 Then Return False
            Dim ダミー0 As String = Me._数量_表示用(引0から1, 引親父)
            If CType(ダミー0, Double) <> 1 Then Return False
            If Me._単位(引0から1) <> "式" Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Multiplies one value by 掛率設定_比率 percent and writes it back: the price for normal rows, the
    ''' direct amount for discount rows. Both "から左" directions read and write side 0 and both "から右"
    ''' directions side 1; other kinds return at once, and any other direction writes nothing.
    ''' </summary>
    Public Sub 掛け率処理_イベント無し(引親父 As 親父クラス)

        Dim ダミー数 As Decimal
        Dim ダミー値 As Double
        Select Case Me.パブ行属性
            Case 行属性.E通常行, 行属性.F値引行
            Case Else : Exit Sub
        End Select
        Select Case 引親父.ポプリ設定.掛率設定_方向
            Case 掛率処理方向.左から左, 掛率処理方向.右から左
                Select Case パブ行属性
                    Case 行属性.E通常行 : ダミー数 = プラ単価0
                    Case 行属性.F値引行 : ダミー数 = プラ金額直接指定0
                End Select
            Case 掛率処理方向.左から右, 掛率処理方向.右から右
                Select Case パブ行属性
                    Case 行属性.E通常行 : ダミー数 = プラ単価1
                    Case 行属性.F値引行 : ダミー数 = プラ金額直接指定1
                End Select
        End Select
        ダミー値 = ダミー数 * 引親父.ポプリ設定.掛率設定_比率 / 100
        ' The result is rounded by 丸め_偶数丸め with a digits argument picked by size band, the negated
        ' band setting from ポプリ設定; below 10 in magnitude, zero included, the argument is 0.
        ' Example: 1,500 at 比率 80 gives 1,200, which lies in the 1,000 to 10,000 band and is
        ' rounded with -掛率設定_N1000.
        Select Case True
            Case 0 < ダミー値 And ダミー値 < 10
                ダミー値 = 丸め_偶数丸め(ダミー値, 0)
            Case 10 <= ダミー値 And ダミー値 < 100
                ダミー値 = 丸め_偶数丸め(ダミー値, -引親父.ポプリ設定.掛率設定_N10)
            Case 100 <= ダミー値 And ダミー値 < 1000
                ダミー値 = 丸め_偶数丸め(ダミー値, -引親父.ポプリ設定.掛率設定_N100)
            Case 1000 <= ダミー値 And ダミー値 < 10000
                ダミー値 = 丸め_偶数丸め(ダミー値, -引親父.ポプリ設定.掛率設定_N1000)
            Case 10000 <= ダミー値
                ダミー値 = 丸め_偶数丸め(ダミー値, -引親父.ポプリ設定.掛率設定_N10000)
            Case 0 >= ダミー値 And ダミー値 > -10
                ダミー値 = 丸め_偶数丸め(ダミー値, 0)
            Case -10 >= ダミー値 And ダミー値 > -100
                ダミー値 = 丸め_偶数丸め(ダミー値, -引親父.ポプリ設定.掛率設定_N10)
            Case -100 >= ダミー値 And ダミー値 > -1000
                ダミー値 = 丸め_偶数丸め(ダミー値, -引親父.ポプリ設定.掛率設定_N100)
            Case -1000 >= ダミー値 And ダミー値 > -10000
                ダミー値 = 丸め_偶数丸め(ダミー値, -引親父.ポプリ設定.掛率設定_N1000)
            Case -10000 >= ダミー値
                ダミー値 = 丸め_偶数丸め(ダミー値, -引親父.ポプリ設定.掛率設定_N10000)
        End Select
        Select Case 引親父.ポプリ設定.掛率設定_方向
            Case 掛率処理方向.左から左, 掛率処理方向.右から左
                Select Case パブ行属性
                    Case 行属性.E通常行 : Me.プラ単価0 = ダミー値
                    Case 行属性.F値引行 : Me.プラ金額直接指定0 = ダミー値
                End Select
            Case 掛率処理方向.左から右, 掛率処理方向.右から右
                Select Case パブ行属性
                    Case 行属性.E通常行 : Me.プラ単価1 = ダミー値
                    Case 行属性.F値引行 : Me.プラ金額直接指定1 = ダミー値
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Copies side 0 onto side 1 (左から右), side 1 onto side 0 (右から左) or swaps the two (数値交換). Remarks
    ''' move for every row kind; normal rows also move unit, quantity and price, discount rows the
    ''' direct amount, 代価行 unit and quantity. Formula strings are not moved, and any other direction
    ''' does nothing.
    ''' </summary>
    Public Sub 値交換_イベント無し(ByVal 方向 As 掛率処理方向, 引親父 As 親父クラス)

        Select Case 方向
            Case 掛率処理方向.左から右
                Me.プラ備考1 = Me.プラ備考0
                Select Case Me.パブ行属性
                    Case 行属性.E通常行
                        Me.プラ単位1 = プラ単位0
                        Me.プラ数量1 = プラ数量0
                        Me.プラ単価1 = プラ単価0
                    Case 行属性.F値引行
                        Me.プラ金額直接指定1 = プラ金額直接指定0
                    Case 行属性.H代価行
                        Me.プラ単位1 = プラ単位0
                        Me.プラ数量1 = プラ数量0
                End Select
            Case 掛率処理方向.右から左
                Me.プラ備考0 = Me.プラ備考1
                Select Case Me.パブ行属性
                    Case 行属性.E通常行
                        Me.プラ単位0 = プラ単位1
                        Me.プラ数量0 = プラ数量1
                        Me.プラ単価0 = プラ単価1
                    Case 行属性.F値引行
                        Me.プラ金額直接指定0 = プラ金額直接指定1
                    Case 行属性.H代価行
                        Me.プラ単位0 = プラ単位1
                        Me.プラ数量0 = プラ数量1
                End Select
            Case 掛率処理方向.数値交換
                Dim ダミー文字 As String
                ダミー文字 = Me.プラ備考0
                Me.プラ備考0 = Me.プラ備考1
                Me.プラ備考1 = ダミー文字


                Select Case Me.パブ行属性

                    Case 行属性.E通常行

                        Dim 仮単位 As String = Me.プラ単位0
                        ' The side 0 values are held in String locals during the swap and
                        ' converted back to Decimal when written to side 1.
                        Dim 仮数量 As String = Me.プラ数量0
                        Dim 仮単価 As String = Me.プラ単価0

                        Me.プラ単位0 = Me.プラ単位1
                        Me.プラ数量0 = Me.プラ数量1
                        Me.プラ単価0 = Me.プラ単価1
                        Me.プラ単位1 = 仮単位
                        Me.プラ数量1 = CType(仮数量, Decimal)
                        Me.プラ単価1 = CType(仮単価, Decimal)
                        Exit Select

                    Case 行属性.F値引行
                        Dim 仮金額0 As String = CType(プラ金額直接指定0, String)
                        Dim 仮金額1 As String = CType(プラ金額直接指定1, String)
                        プラ金額直接指定0 = CType(仮金額1, Decimal)
                        プラ金額直接指定1 = CType(仮金額0, Decimal)

                    Case 行属性.H代価行
                        Dim 仮単位 As String = Me.プラ単位0
                        Dim 仮数量 As String = Me.プラ数量0
                        Me.プラ単位0 = Me.プラ単位1
                        Me.プラ数量0 = Me.プラ数量1
                        Me.プラ単位1 = 仮単位
                        Me.プラ数量1 = CType(仮数量, Decimal)

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Entry point for text typed into a cell: nothing happens when 読取専用 reports the column locked.
    ''' After that, the column number decides which field is written, and the 動作設定_連動設定_入力 setting
    ''' decides whether the value is mirrored to the other side.
    ''' </summary>
    Public Sub 外部からの文字列セット(ByVal 文字 As String, ByVal 仮列 As Integer, 引親父 As 親父クラス)

        If Me.読取専用(仮列, 引親父) Then Exit Sub
        Dim 仮ポ連動入力 As 連動入力 = 引親父.ポプリ設定.動作設定_連動設定_入力


        Dim 見積単位列 As Integer = 引親父._単位列0
        Dim 見積数量列 As Integer = 引親父._数量列0
        Dim 予算単位列 As Integer = 引親父._単位列1
        Dim 予算数量列 As Integer = 引親父._数量列1
        ' A normal row's amount columns are writable only on a lump-sum line, so the entry is
        ' redirected to the matching price column; the amount then follows as 1 × price.
        Select Case Me.パブ行属性
            Case 行属性.E通常行
                Select Case 仮列
                    Case 16 : 仮列 = 15
                    Case 21 : 仮列 = 20
                End Select
        End Select

        Select Case 仮列
            Case 10 : _記号 = 文字
            Case 11 : _名称 = 文字
            Case 12 : _仕様 = 文字
            ' Unit text is narrowed to half-width; a number from 0 to 98 picks that entry of the
            ' unit master list when the entry is not empty, and the typed text is kept otherwise.
            ' Example: "3" with a non-empty master entry 3 stores that entry. A number outside 0
            ' to 98 leaves 新文字 empty, clearing the unit.
            Case 見積単位列, 予算単位列
                Dim 新字1 As String = StrConv(文字, VbStrConv.Narrow)
                Dim 新文字 As String = ""
                If 判定数値かどうか(新字1) Then
                    If CType(新字1, Integer) < 99 And CType(新字1, Integer) >= 0 Then

                        If 引親父.ポプリ設定.文字列リスト_単位マスター(CType(文字, Integer)) <> "" Then
                            新文字 = 引親父.ポプリ設定.文字列リスト_単位マスター(CType(文字, Integer))
                        Else
                            新文字 = 文字
                        End If
                    End If
                Else

                    新文字 = 文字
                End If

                ' 見積から予算 mirrors side 0 edits onto side 1 and 予算から見積 the reverse; with any other
                ' setting the other side keeps its value.
                Select Case 仮列
                    Case 見積単位列
                        プラ単位0 = 新文字
                        If 仮ポ連動入力 = 連動入力.見積から予算 Then プラ単位1 = プラ単位0
                    Case 予算単位列
                        プラ単位1 = 新文字
                        If 仮ポ連動入力 = 連動入力.予算から見積 Then プラ単位0 = プラ単位1
                End Select

            ' Numeric entries are narrowed and stripped of commas, then evaluated by
            ' 計算結果取得_文字列から_格納庫に入る; when it reports failure nothing is written. Quantities are
            ' rounded with 小数丸め, prices and amounts with 整数丸め.
            Case 見積数量列, 15, 16, 予算数量列, 20, 21
                Dim 数量 As Double = 0

                文字 = StrConv(文字, VbStrConv.Narrow)
                文字 = 文字.Replace(",", "")
                文字.Trim()

                If 計算結果取得_文字列から_格納庫に入る(文字, 数量) Then

                    Dim 式 As String = ""
                    ' Text that is not a plain number is kept as a formula. Example: "1,200*3" in
                    ' column 15 becomes "1200*3", プラ単価0 is set from the evaluated result after
                    ' 整数丸め and プラ単価計算式0 holds "1200*3"; typing "1,200" instead stores 1200 and
                    ' empties the formula.
                    If 判定数値かどうか(文字) = False Then 式 = 文字
                    Dim 数量2 As Decimal
                    Select Case 仮列
                        Case 見積数量列, 予算数量列
                            数量2 = 引親父.小数丸め(数量)
                        Case 15, 16, 20, 21 : 数量2 = 引親父.整数丸め(数量)
                    End Select
                    Select Case 仮列
                        Case 見積数量列
                            プラ数量0 = 数量2
                            If 仮ポ連動入力 = 連動入力.見積から予算 Then プラ数量1 = プラ数量0

                            If 式 <> "" Then プラ数量計算式0 = 式 Else プラ数量計算式0 = ""
                            If 仮ポ連動入力 = 連動入力.見積から予算 Then プラ数量計算式1 = プラ数量計算式0
                        Case 15
                            プラ単価0 = 数量2
                            If 仮ポ連動入力 = 連動入力.見積から予算 Then プラ単価1 = プラ単価0
                            If 式 <> "" Then プラ単価計算式0 = 式 Else プラ単価計算式0 = ""
                            If 仮ポ連動入力 = 連動入力.見積から予算 Then プラ単価計算式1 = プラ単価計算式0
                        Case 予算数量列
                            プラ数量1 = 数量2
                            If 仮ポ連動入力 = 連動入力.予算から見積 Then プラ数量0 = プラ数量1
                            If 式 <> "" Then プラ数量計算式1 = 式 Else プラ数量計算式1 = ""
                            If 仮ポ連動入力 = 連動入力.予算から見積 Then プラ数量計算式0 = プラ数量計算式1
                        Case 20
                            プラ単価1 = 数量2
                            If 仮ポ連動入力 = 連動入力.予算から見積 Then プラ単価0 = プラ単価1
                            If 式 <> "" Then プラ単価計算式1 = 式 Else プラ単価計算式1 = ""
                            If 仮ポ連動入力 = 連動入力.予算から見積 Then プラ単価計算式0 = プラ単価計算式1
                        ' Direct amounts are stored only on discount rows; for other kinds this
                        ' column changes nothing.
                        Case 16
                            Select Case パブ行属性
                                Case 行属性.F値引行
                                    プラ金額直接指定0 = 数量2
                                    If 仮ポ連動入力 = 連動入力.見積から予算 Then プラ金額直接指定1 = プラ金額直接指定0
                                    If 式 <> "" Then プラ金額計算式0 = 式 Else プラ金額計算式0 = ""
                                    If 仮ポ連動入力 = 連動入力.見積から予算 Then プラ金額計算式1 = プラ金額計算式0
                            End Select
                        Case 21
                            Select Case パブ行属性
                                Case 行属性.F値引行
                                    プラ金額直接指定1 = 数量2
                                    If 仮ポ連動入力 = 連動入力.予算から見積 Then プラ金額直接指定0 = プラ金額直接指定1
                                    If 式 <> "" Then プラ金額計算式1 = 式 Else プラ金額計算式1 = ""
                                    If 仮ポ連動入力 = 連動入力.予算から見積 Then プラ金額計算式0 = プラ金額計算式1
                            End Select
                    End Select
                End If
            ' Remarks are stored as typed, with the same side-mirroring rule.
            Case 17
                プラ備考0 = 文字
                If 仮ポ連動入力 = 連動入力.見積から予算 Then プラ備考1 = プラ備考0
            Case 22

                プラ備考1 = 文字
                If 仮ポ連動入力 = 連動入力.予算から見積 Then プラ備考0 = プラ備考1
            ' Columns not listed are ignored.
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' True when the formula string behind the given quantity, price or amount column is non-empty;
    ''' the column numbers match those used in 外部からの文字列セット.
    ''' </summary>
    ReadOnly Property 判定_文字列計算式です(今列 As Integer, 引親父 As 親父クラス) As Boolean
        Get
            Dim 見積数量列 As Integer = 引親父._数量列0
            Dim 予算数量列 As Integer = 引親父._数量列1
            Dim 仮列種 As 列種別
            Select Case 今列
                Case 見積数量列 : 仮列種 = 列種別.数量0
                Case 15 : 仮列種 = 列種別.単価0
                Case 16 : 仮列種 = 列種別.金額0
                Case 予算数量列 : 仮列種 = 列種別.数量1
                Case 20 : 仮列種 = 列種別.単価1
                Case 21 : 仮列種 = 列種別.金額1
            End Select
            Select Case 仮列種
                Case 列種別.数量0
                    If プラ数量計算式0 <> "" Then Return True
                Case 列種別.数量1
                    If プラ数量計算式1 <> "" Then Return True
                Case 列種別.単価0
                    If プラ単価計算式0 <> "" Then Return True
                Case 列種別.単価1
                    If プラ単価計算式1 <> "" Then Return True
                Case 列種別.金額0
                    If プラ金額計算式0 <> "" Then Return True
                Case 列種別.金額1
                    If プラ金額計算式1 <> "" Then Return True
            End Select
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Gives the text to place in an editor: the stored formula when there is one, otherwise the
    ''' number converted to text, with "0" returned as "". Example: 数量0 2.5 gives "2.5", a price of
    ''' 0 gives "", and a price entered as "1200*3" gives "1200*3" back.
    ''' </summary>
    ReadOnly Property 数値編集用文字列(今列 As Integer, 引親父 As 親父クラス) As String
        Get
            Dim 見積数量列 As Integer = 引親父._数量列0
            Dim 予算数量列 As Integer = 引親父._数量列1
            Dim 仮列種 As 列種別
            Dim ret As String = ""
            Select Case 今列
                Case 見積数量列 : 仮列種 = 列種別.数量0
                Case 15 : 仮列種 = 列種別.単価0
                Case 16 : 仮列種 = 列種別.金額0
                Case 予算数量列 : 仮列種 = 列種別.数量1
                Case 20 : 仮列種 = 列種別.単価1
                Case 21 : 仮列種 = 列種別.金額1
            End Select
            Select Case 仮列種
                Case 列種別.数量0
                    If プラ数量計算式0 <> "" Then Return プラ数量計算式0
                    ret = CType(プラ数量0, String)
                Case 列種別.数量1
                    If プラ数量計算式1 <> "" Then Return プラ数量計算式1
                    ret = CType(プラ数量1, String)
                Case 列種別.単価0
                    If プラ単価計算式0 <> "" Then Return プラ単価計算式0
                    ret = CType(プラ単価0, String)
                Case 列種別.単価1
                    If プラ単価計算式1 <> "" Then Return プラ単価計算式1
                    ret = CType(プラ単価1, String)
                Case 列種別.金額0
                    If プラ金額計算式0 <> "" Then Return プラ金額計算式0
                    ret = CType(プラ金額直接指定0, String)
                Case 列種別.金額1
                    If プラ金額計算式1 <> "" Then Return プラ金額計算式1
                    ret = CType(プラ金額直接指定1, String)
            End Select
            If ret = "0" Then Return "" Else Return ret
        End Get
    End Property
    ''' <summary>
    ''' Returns raw text per column kind. Symbol, name and spec go through their properties and so
    ''' read "" on blank rows, but units, quantities, prices and remarks come straight from the
    ''' fields, so a unit or remark can be Nothing; amounts come from _金額_積立用_丸め済 without a full
    ''' recompute.
    ''' </summary>
    ReadOnly Property _文字列(引列種別 As 列種別, 引親父 As 親父クラス) As String
        Get
            Select Case 引列種別
                Case 列種別.記号 : Return Me._記号
                Case 列種別.名称 : Return Me._名称
                Case 列種別.仕様 : Return Me._仕様
                Case 列種別.単位0 : Return Me.プラ単位0
                Case 列種別.数量0 : Return CType(Me.プラ数量0, String)
                Case 列種別.単価0 : Return CType(Me.プラ単価0, String)
                Case 列種別.金額0 : Return CType(Me._金額_積立用_丸め済(0, 引親父, False), String)
                Case 列種別.備考0 : Return Me.プラ備考0
                Case 列種別.単位1 : Return Me.プラ単位1
                Case 列種別.数量1 : Return CType(Me.プラ数量1, String)
                Case 列種別.単価1 : Return CType(Me.プラ単価1, String)
                Case 列種別.金額1 : Return CType(Me._金額_積立用_丸め済(1, 引親父, False), String)
                Case 列種別.備考1 : Return Me.プラ備考1
                Case Else : Return ""
            End Select
        End Get
    End Property
End Class
