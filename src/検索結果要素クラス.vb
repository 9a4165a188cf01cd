''' <summary>
''' One hit of a search: the sheet, its 1-based row number, the row ID and the text found.
''' </summary>
Public Class 検索結果要素クラス
    Public 明細名 As String = ""
    Public ノードID As Integer
    Public 行数 As Integer
    Public 行ID As Integer
    Public 文字列 As String = ""
End Class
