' Hides this form and shows the splash screen, then runs frm modally; this form is disposed only
' after frm closes.
Namespace Forms.Menu
Public Class frmInitMain
    Public Sub InitLoad(ByVal frm As System.Windows.Forms.Form)
        Try
            Me.Hide()

            Windows.Form.SplashScreen.Dialog.Show()

            frm.ShowDialog()
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub
End Class
End Namespace
