Partial Class MultiBox

    Protected WithEvents m_TextBox As New TextBox
    Protected WithEvents m_DateTimePicker As New DateTimePicker
    Protected WithEvents m_CheckBox As New System.Windows.Forms.CheckBox
    Protected WithEvents m_ComboBox As New ComboBox

    Private Sub InitializeComponent()
        SuspendLayout()

        Name = "MultiBox"
        Size = New System.Drawing.Size(163, 31)

        ResumeLayout(False)

    End Sub

End Class
