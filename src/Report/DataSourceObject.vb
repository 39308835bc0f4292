Namespace Report
    ''' <summary>
    ''' A data source for the report window: the name the report knows it by and its data.
    ''' </summary>
    Public Class DataSourceObject
        Public Property Name As String
        Public Property Value As Object
    End Class
End Namespace
