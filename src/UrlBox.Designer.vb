Partial Public Class UrlBox
    Inherits Global.System.Windows.Forms.UserControl

    Protected WithEvents m_TextBox As New Global.System.Windows.Forms.TextBox
    Protected WithEvents m_Button As New Global.System.Windows.Forms.Button
    Protected m_Tooltip As New Global.System.Windows.Forms.ToolTip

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
