''' <summary>
''' The user's information.
''' </summary>
Public Class ユーザー情報フォーム
    Inherits Form

    Public Sub New(ByVal 引脳 As TestClass)
        Throw New NotImplementedException()
    End Sub
End Class
