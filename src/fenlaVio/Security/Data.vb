Namespace Global.fenlaVio.Security.Data

''' <summary>
''' The users that the login window lists: ID and Username (captions are the column names, which
''' the window binds by).
''' </summary>
Public Class Security_UserDataTable
    Inherits System.Data.DataTable

    Public ReadOnly IDColumn As System.Data.DataColumn = Columns.Add("ID", GetType(Long))
    Public ReadOnly UsernameColumn As System.Data.DataColumn = Columns.Add("Username", GetType(String))

    Public Sub New()
        MyBase.New("Security_User")
    End Sub

End Class

End Namespace

Namespace Global.fenlaVio.Security.Login

''' <summary>How the login window was left; closing it without a choice gives Cancel.</summary>
Public Enum DialogResult
    Cancel = 0
    OK
    Abort
    Server
End Enum

End Namespace
