''' <summary>
''' Mouse positions relative to a control.
''' </summary>
Public Class 座標クラス

    Public Shared Function 座標取得_指定コントロール基点_マウス位置(ByVal 基点 As Control) As Point
        Return 基点.PointToClient(Cursor.Position)
    End Function

    Public Shared Function 判定_現在のマウス位置は指定コントロール内に含まれる_クライアント領域(ByVal 基点 As Control) As Boolean
        Return 基点.ClientRectangle.Contains(座標取得_指定コントロール基点_マウス位置(基点))
    End Function

End Class
