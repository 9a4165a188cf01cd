Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Extension helpers.
''' </summary>
Public Module 拡張

    ''' <summary>
    ''' A deep copy of a [Serializable] object, made by serializing it into memory and back.
    ''' </summary>
    Public Function 深コピ(Of T)(ByVal 元 As T) As T
        If 元 Is Nothing Then Return Nothing
        Using ストリーム As New MemoryStream
            Dim 変換 As New BinaryFormatter
            変換.Serialize(ストリーム, 元)
            ストリーム.Position = 0
            Return DirectCast(変換.Deserialize(ストリーム), T)
        End Using
    End Function

End Module
