Namespace About
    Public Module Dialog
        ''' <summary>
        ''' Shows the About window modally; a code above 0 adds its licence number.
        ''' </summary>
        Public Sub Show(ByVal code As Integer)
            Using frm As New frmAbout(code)
                frm.ShowDialog()
            End Using
        End Sub
    End Module
End Namespace
