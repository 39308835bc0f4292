Partial Class SearchDirectoryBox
    Inherits System.Windows.Forms.UserControl

    'Richiesto da Progettazione Windows Form.
    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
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
