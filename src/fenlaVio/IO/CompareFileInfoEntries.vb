Namespace Global.fenlaVio.IO
''' <summary>
''' Orders FileInfo entries, ascending or descending.
''' </summary>
Public Class CompareFileInfoEntries
    Implements IComparer

    Public Enum CompareByOptions
        DateTime
    End Enum

    Private m_CompareBy As CompareByOptions
    Private m_Descending As Boolean

    Public Sub New(ByVal compareBy As CompareByOptions, ByVal descending As Boolean)
        m_CompareBy = compareBy
        m_Descending = descending
    End Sub

    ''' <summary>By last write time; descending puts the newest first.</summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = Date.Compare(CType(x, System.IO.FileInfo).LastWriteTime, CType(y, System.IO.FileInfo).LastWriteTime)
        If m_Descending Then result = -result
        Return result
    End Function

End Class
End Namespace
