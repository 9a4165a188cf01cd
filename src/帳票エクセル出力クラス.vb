''' <summary>
''' Writes the estimate and its cover as Excel workbooks with ClosedXML.
''' </summary>
Public Class 帳票エクセル出力クラス

    ''' <summary>
    ''' Writes the sheets' rows (the output settings of 引親父) from 引現在ノードID into パス.
    ''' </summary>
    Public Shared Function 明細書作成(ByVal 引親父 As 親父クラス, ByVal 引現在ノードID As Integer, ByVal パス As String) As Boolean
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Writes the cover texts and the estimate total at the layout's cell addresses into パス.
    ''' </summary>
    Public Shared Function 表紙作成(ByVal 引親父 As 親父クラス, ByVal パス As String) As Boolean
        Throw New NotImplementedException()
    End Function

End Class
