Namespace FiscalCodeBox
Partial Class FiscalCodeBox
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FiscalCodeBox
        '
        Me.Name = "FiscalCodeBox"
        Me.Size = New System.Drawing.Size(258, 29)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
