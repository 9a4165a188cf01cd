''' <summary>
''' Adds one Integer field to a DataRow and builds the row from a DataRowBuilder.
''' </summary>
Public Class myDataRow
    Inherits System.Data.DataRow

    Friend m_data As Integer

    Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
        MyBase.New(rb)
    End Sub

End Class
