Namespace Global.fenlaVio.Common.DataTable
Public Module Utility

    ''' <summary>
    ''' Puts a first row holding Empty.Display in the shown column and the value column, so a
    ''' list bound to the table starts with the "no choice" entry.
    ''' </summary>
    Public Sub InsertRowEmpty(ByVal table As System.Data.DataTable, ByVal displayColumn As String, ByVal valueColumn As String)
        Dim row As System.Data.DataRow = table.NewRow()
        row(displayColumn) = Constant.Empty.Display
        row(valueColumn) = Constant.Empty.Display
        table.Rows.InsertAt(row, 0)
    End Sub

End Module
End Namespace
