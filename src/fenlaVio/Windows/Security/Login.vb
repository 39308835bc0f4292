' Shows the login dialog modally over the given user table, then returns its result and copies the
' chosen user id and typed password back through the ByRef parameters.
Imports fenlaVio.Windows.Form
Imports fenlaVio.Windows
Imports fenlaVio.Security.Data

Namespace Global.fenlaVio.Windows.Security
Public Module Login

    Public Function Show(ByRef id As Long, ByRef password As String, ByVal dt As Security_UserDataTable, ByVal lastIdUserLogin As Long, Optional ByVal title As String = "Login") As fenlaVio.Security.Login.DialogResult
        Try
            Dim formLogin As New frmLogin(dt, lastIdUserLogin)
            formLogin.Text = title

            ' Assigning to the function name sets the result but lets the cleanup below still run.
            Show = formLogin.ShowDialog

            id = formLogin.m_id
            password = formLogin.m_password

            formLogin.Dispose()
            formLogin = Nothing
        Catch ex As Exception
            Return fenlaVio.Security.Login.DialogResult.Cancel
        End Try
    End Function

End Module
End Namespace
