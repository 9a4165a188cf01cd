''' <summary>
''' Keeps a serializable list of cell format entries, each keyed by a column kind and a format
''' element and carrying colours, text size, font number and a shrink flag. Adding an entry first
''' removes every entry with the same key, so entries added only through the add method stay unique
''' per key. Removal by key scans the list backwards, and the has-format checks answer from the list
''' contents alone. Each entry maps its font number to a font family, falling back to the gothic
''' family.
''' </summary>
<Serializable()>
Public Class セル書式リストクラス
    Public 実体書式リスト As List(Of セル書式クラス)
    Public Sub New()
        実体書式リスト = New List(Of セル書式クラス)
    End Sub
    Public Sub セル書式_追加(ByVal 書式くん As セル書式クラス)
        ' Dropping matching entries before appending means a re-added key replaces the old entry
        ' and the newest one sits at the end; adding (kind A, element B) twice leaves one entry.
        Me.セル書式_既存除外(書式くん)
        実体書式リスト.Add(書式くん)
    End Sub
    Public Sub セル書式_既存除外(ByVal 書式くん As セル書式クラス)
        If 実体書式リスト.Count = 0 Then Exit Sub
        Dim 種別 As Integer = 書式くん.列種
        Dim 項目 As Integer = 書式くん.項目
        ' Walking from the last index down keeps RemoveAt from shifting entries not yet visited,
        ' so consecutive duplicates are all removed.
        For i As Integer = 実体書式リスト.Count - 1 To 0 Step -1
            Dim 書式 As セル書式クラス = 実体書式リスト(i)
            If 書式.列種 = 種別 And 書式.項目 = 項目 Then
                実体書式リスト.RemoveAt(i)
            End If
        Next
    End Sub
    Public Sub セル書式_除外(ByVal 引列種別 As 列種別, ByVal 引項目 As 書式要素)
        If 実体書式リスト.Count = 0 Then Exit Sub
        For i As Integer = 実体書式リスト.Count - 1 To 0 Step -1
            Dim 書式 As セル書式クラス = 実体書式リスト(i)
            If 書式.列種 = 引列種別 And 書式.項目 = 引項目 Then
                実体書式リスト.RemoveAt(i)
            End If
        Next
    End Sub
    Public Function 書式有り(ByVal 引行 As Integer, ByVal 引列種別 As 列種別) As Boolean
        If 実体書式リスト.Count = 0 Then Return False
        For Each 書式 As セル書式クラス In 実体書式リスト
            ' Only the column kind is compared, and the first entry of that kind returns True.
            If 書式.列種 = 引列種別 Then Return True
        Next
        Return False
    End Function
    Public Function 書式有り() As Boolean
        If 実体書式リスト.Count = 0 Then Return False
        Return True
    End Function
End Class
<Serializable()>
Public Class セル書式クラス
    Public 列種 As 列種別
    Public 項目 As 書式要素
    Public 背景色 As Color = Color.White
    Public 文字色 As Color = Color.Black
    Public 文字サイズ As Integer = 0
    Public フォント番号 As フォント定義番号 = フォント定義番号.無
    Public 文字縮小する As Boolean = False
    Public Sub New(ByVal 引列種別 As 列種別, ByVal 引項目 As 書式要素)
        列種 = 引列種別
        項目 = 引項目
    End Sub
    Public Property _背景色 As Color
        Get
            Return 背景色
        End Get
        Set(value As Color)
            背景色 = value
        End Set
    End Property
    Public Property _文字色 As Color
        Get
            Return 文字色
        End Get
        Set(value As Color)
            文字色 = value
        End Set
    End Property
    Public Property _文字サイズ As Integer
        Get
            Return 文字サイズ
        End Get
        Set(value As Integer)
            文字サイズ = value
        End Set
    End Property
    Public Property _フォント番号 As フォント定義番号
        Get
            Return フォント番号
        End Get
        Set(value As フォント定義番号)
            フォント番号 = value
        End Set
    End Property
    Public ReadOnly Property _フォントファミリー(ByVal 引親父 As 親父クラス) As Object
        Get
            Select Case フォント番号
                Case フォント定義番号.ゴシック体 : Return 文字フォントファミリー_ゴシック
                Case フォント定義番号.数字用 : Return 文字フォントファミリー_数字
                Case フォント定義番号.太ゴシック体 : Return 文字フォントファミリー_太ゴシック
                ' Both 無 and the Else branch resolve to the gothic family, so an unset font number
                ' still yields a usable family.
                Case フォント定義番号.無 : Return 文字フォントファミリー_ゴシック
                Case フォント定義番号.明朝体 : Return 文字フォントファミリー_明朝
                Case Else : Return 文字フォントファミリー_ゴシック
            End Select
        End Get
    End Property
End Class
