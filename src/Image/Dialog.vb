' Opens a modal image-editing form, either for a file on disk (with an optional editor program
' path) or for an in-memory image with a name, and shows any exception in a message box instead of
' passing it to the caller.
Namespace Image
    Public Module Dialog
        Public Sub Edit(ByVal File As System.IO.FileInfo, Optional ByVal ImageEditProgramPath As String = "")
            Try
                Dim frm As New frmImageEdit(File, ImageEditProgramPath)

                ' ShowDialog blocks until the user closes the form, so Dispose runs only
                ' afterwards.
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
            Catch ex As Exception
                ' The caller gets no failure signal; errors are only shown to the user.
                fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
            End Try
        End Sub
        Public Sub Edit(ByVal Image As System.Drawing.Image, ByVal Name As String)
            Try
                Dim frm As New frmImageEdit(Image, Name)
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
            Catch ex As Exception
                fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
            End Try
        End Sub
    End Module
End Namespace
