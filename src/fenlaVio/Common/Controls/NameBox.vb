Namespace Global.fenlaVio.Common.Controls.NameBox

''' <summary>The lists of titles the name dialog offers.</summary>
Public NotInheritable Class NameBoxData

    ''' <summary>Titles that go before the name.</summary>
    Public Class TitleDataTable
        Inherits System.Data.DataTable

        ''' <summary>
        ''' The column is added while the table is constructed, so every new TitleDataTable holds
        ''' exactly this one String column. GetTitle's Rows.Add(title) relies on that single column.
        ''' </summary>
        Public ReadOnly TitleColumn As System.Data.DataColumn = Columns.Add("Title", GetType(String))

        Public Sub New()
            MyBase.New("Title")
        End Sub
    End Class

    ''' <summary>Titles that go after the name.</summary>
    Public Class TitleStrangeDataTable
        Inherits System.Data.DataTable

        ''' <summary>
        ''' This is the only column, so Rows.Add with a single title fills a whole row.
        ''' </summary>
        Public ReadOnly TitleStrangeColumn As System.Data.DataColumn = Columns.Add("TitleStrange", GetType(String))

        Public Sub New()
            MyBase.New("TitleStrange")
        End Sub
    End Class

End Class

Public Module Utility

    ''' <summary>
    ''' Every call builds a new table, so a caller may add rows, for example the empty row of
    ''' InsertRowEmpty with Title as both columns, without changing another caller's list.
    ''' </summary>
    Public Function GetTitle() As NameBoxData.TitleDataTable
        GetTitle = New NameBoxData.TitleDataTable
        ' Rows keep this order, and a list bound to the table shows them in it.
        For Each title As String In {"Sig.", "Sig.ra", "Sig.na", "Dott.", "Dott.ssa", "Prof.", "Prof.ssa", "Avv.", "Ing.", "Arch.", "Geom.", "Rag.", "On.", "Mons."}
            GetTitle.Rows.Add(title)
        Next
    End Function

    Public Function GetTitleStrange() As NameBoxData.TitleStrangeDataTable
        GetTitleStrange = New NameBoxData.TitleStrangeDataTable
        For Each title As String In {"Jr.", "Sr.", "PhD", "MD", "MBA", "Esq."}
            GetTitleStrange.Rows.Add(title)
        Next
    End Function

End Module
End Namespace
