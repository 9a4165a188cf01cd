''' <summary>
''' The unit picker: lists the unit master.
''' </summary>
Public Class _単位フォーム
    Inherits Form
End Class
