Namespace Global.fenlaVio.Net
''' <summary>
''' Opens a new e-mail in the system's mail program.
''' </summary>
Public Module Mail

    Public Sub Send(ByVal address As String)
        Url.Open("mailto:" & address, True)
    End Sub

End Module
End Namespace
