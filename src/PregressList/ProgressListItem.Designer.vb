Namespace PregressList
    Partial Class ProgressListItem

        Private Sub InitializeComponent()
            Me.Name = "ProgressListItem"
            Me.ResumeLayout(False)
        End Sub

    End Class
End Namespace
