' A dialog for editing an image's width and height, optionally keeping their proportion. Callers
' set ImageWidth and ImageHeight first, which also store the starting size; when either box is
' validated, the other is rescaled from that stored ratio.
Imports fenlaVio.Windows.Form.MessageBox
Namespace Image
Friend Class frmImageEditProperties

    ''' <summary>
    ''' The starting size, changed only by the property setters, so the ratio stays fixed while the
    ''' user edits.
    ''' </summary>
    Private m_Width As Integer = 0
    Private m_Height As Integer = 0


    Public Property ImageWidth() As Integer
        Get
            Return CInt(txtWidth.Value)
        End Get
        Set(ByVal Value As Integer)
            txtWidth.Value = Value
            m_Width = Value
        End Set
    End Property

    Public Property ImageHeight() As Integer
        Get
            Return CInt(txtHeight.Value)
        End Get
        Set(ByVal Value As Integer)
            txtHeight.Value = Value
            m_Height = Value
        End Set
    End Property

    Public Property SizeEgual() As Boolean
        Get
            Return chkSizeEgual.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkSizeEgual.Checked = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero values are raised to 1 before scaling. Example: starting at 200x100, typing width 400
    ''' gives height (400/200)*100 = 200.
    ''' </summary>
    Private Sub txt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHeight.Validating, txtWidth.Validating
        Try
            If txtWidth.Value = 0 Then txtWidth.Value = 1
            If txtHeight.Value = 0 Then txtHeight.Value = 1
            If chkSizeEgual.Checked Then
                Dim senderName As String = sender.Name
                If senderName = txtWidth.Name Then
                    txtHeight.Value = (txtWidth.Value / m_Width) * m_Height
                ElseIf senderName = txtHeight.Name Then
                    txtWidth.Value = (m_Width / m_Height) * txtHeight.Value
                End If
            End If
        Catch ex As Exception
            ' Errors are only shown, so validation is never cancelled.
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub
End Class
End Namespace
