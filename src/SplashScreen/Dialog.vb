' Shows the splash form modally, blocking the caller until it closes.
Namespace SplashScreen
Public Module Dialog
    Public Sub Show()
        Dim splasher As New frmSplashScreen
        splasher.ShowDialog()
    End Sub
End Module
End Namespace
