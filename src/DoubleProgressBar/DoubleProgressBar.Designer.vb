Namespace DoubleProgressBar
    Partial Class DoubleProgressBar

        Private Sub InitializeComponent()
            ' 
            ' DoubleProgressBar
            ' 
            SuspendLayout()
            Name = "DoubleProgressBar"
            ResumeLayout(False)

        End Sub

    End Class
End Namespace
