Namespace Global.fenlaVio.Common.DataTable.Data

''' <summary>
''' The character casings a list offers: Value (as CharacterCasing) and its Italian Name.
''' </summary>
Public Class CharacterCasingDataTable
    Inherits System.Data.DataTable

    Public Sub New()
        MyBase.New("CharacterCasing")
        ' Value holds the CharacterCasing as its Integer, and Name holds the text a list displays.
        Columns.Add("Value", GetType(Integer))
        Columns.Add("Name", GetType(String))
    End Sub

    ''' <summary>
    ''' This shadows the base NewRow to hand back the typed row. The cast holds because
    ''' NewRowFromBuilder below builds a CharacterCasingRow for every row.
    ''' </summary>
    Public Shadows Function NewRow() As CharacterCasingRow
        Return CType(MyBase.NewRow(), CharacterCasingRow)
    End Function

    ''' <summary>
    ''' The DataTable builds its rows through this method, so rows made by NewRow or Rows.Add are
    ''' CharacterCasingRow.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
        Return New CharacterCasingRow(builder)
    End Function

    Protected Overrides Function GetRowType() As Type
        Return GetType(CharacterCasingRow)
    End Function

End Class

Public Class CharacterCasingRow
    Inherits System.Data.DataRow

    Friend Sub New(ByVal builder As System.Data.DataRowBuilder)
        MyBase.New(builder)
    End Sub

    Public Property Value() As Integer
        Get
            ' CInt fails on DBNull, so Value must be set before it is read.
            Return CInt(Me("Value"))
        End Get
        Set(ByVal value As Integer)
            Me("Value") = value
        End Set
    End Property

    Public Property Name() As String
        Get
            ' Like Value, CStr fails on DBNull, so a row needs its Name set before it is read.
            Return CStr(Me("Name"))
        End Get
        Set(ByVal value As String)
            Me("Name") = value
        End Set
    End Property

End Class
End Namespace
