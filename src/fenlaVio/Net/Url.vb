Namespace Global.fenlaVio.Net
''' <summary>
''' Opens web addresses in the system's browser.
''' </summary>
Public Module Url

    ''' <summary>
    ''' Opens the address (or a mailto: link) with the program the system has for it: the shell on
    ''' Windows, the desktop's opener (xdg-open) elsewhere. Whether it takes a new window is the
    ''' browser's choice.
    ''' </summary>
    Public Sub Open(ByVal url As String, ByVal newWindow As Boolean)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start(url)
        Else
            Process.Start("xdg-open", """" & url & """")
        End If
    End Sub

End Module
End Namespace
