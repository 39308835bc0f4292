Namespace AddressBox
Partial Public Class AddressBox
    Inherits System.Windows.Forms.UserControl

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SearchBox
        '
        Me.Name = "SearchBox"
        Me.Size = New System.Drawing.Size(258, 29)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
