Partial Class EmailBox
    Inherits System.Windows.Forms.UserControl

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'EmailBox
        '
        Me.Name = "EmailBox"
        Me.Size = New System.Drawing.Size(258, 29)
        Me.ResumeLayout(False)

    End Sub

End Class
