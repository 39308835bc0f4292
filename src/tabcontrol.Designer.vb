Partial Class TabControl
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
		Me.SuspendLayout
		'
		'TabControl
		'
		Me.Name = "TabControl"
		Me.Size = New System.Drawing.Size(250, 177)
		Me.ResumeLayout(false)

End Sub

End Class
