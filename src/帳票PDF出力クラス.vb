''' <summary>
''' Writes the estimate as a PDF with iTextSharp, through PDF位置取得クラス.
''' </summary>
Public Class 帳票PDF出力クラス

    ''' <summary>
    ''' Writes the sheets in output order (the output settings of 引親父) from 引現在ノードID into
    ''' パス. Returns False when nothing was written or the output was cancelled.
    ''' </summary>
    Public Shared Function PDF作成(ByVal 引親父 As 親父クラス, ByVal 引現在ノードID As Integer, ByVal パス As String) As Boolean
        Throw New NotImplementedException()
    End Function

End Class
