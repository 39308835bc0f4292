Namespace Assistant
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssistantOptions
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbInstalledVoice = New ComboBox
        Me.Label1 = New Label
        Me.btnSetVoice = New Button
        Me.tbVoice = New System.Windows.Forms.TrackBar
        Me.Label2 = New Label
        Me.btnVolume = New Button
        CType(Me.tbVoice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbInstalledVoice
        '
        Me.cmbInstalledVoice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbInstalledVoice.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbInstalledVoice.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbInstalledVoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInstalledVoice.FormattingEnabled = True
        Me.cmbInstalledVoice.Location = New System.Drawing.Point(93, 6)
        Me.cmbInstalledVoice.Name = "cmbInstalledVoice"
        Me.cmbInstalledVoice.Size = New System.Drawing.Size(196, 21)
        Me.cmbInstalledVoice.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BorderColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Voci installate:"
        '
        'btnSetVoice
        '
        Me.btnSetVoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetVoice.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btnSetVoice.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btnSetVoice.Location = New System.Drawing.Point(295, 6)
        Me.btnSetVoice.Name = "btnSetVoice"
        Me.btnSetVoice.Size = New System.Drawing.Size(51, 21)
        Me.btnSetVoice.TabIndex = 2
        Me.btnSetVoice.Text = "imposta"
        Me.btnSetVoice.UseVisualStyleBackColor = True
        '
        'tbVoice
        '
        Me.tbVoice.AutoSize = False
        Me.tbVoice.Location = New System.Drawing.Point(83, 30)
        Me.tbVoice.Margin = New System.Windows.Forms.Padding(0)
        Me.tbVoice.Maximum = 100
        Me.tbVoice.Name = "tbVoice"
        Me.tbVoice.Size = New System.Drawing.Size(215, 35)
        Me.tbVoice.TabIndex = 10
        Me.tbVoice.TickFrequency = 50
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(42, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Volume:"
        '
        'btnVolume
        '
        Me.btnVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVolume.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btnVolume.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btnVolume.Location = New System.Drawing.Point(295, 33)
        Me.btnVolume.Name = "btnVolume"
        Me.btnVolume.Size = New System.Drawing.Size(51, 21)
        Me.btnVolume.TabIndex = 12
        Me.btnVolume.Text = "prova"
        Me.btnVolume.UseVisualStyleBackColor = True
        '
        'frmAssistantOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 98)
        Me.Controls.Add(Me.btnVolume)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbVoice)
        Me.Controls.Add(Me.btnSetVoice)
        Me.Controls.Add(Me.cmbInstalledVoice)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAssistantOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opzioni"
        CType(Me.tbVoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbInstalledVoice As ComboBox
    Friend WithEvents btnSetVoice As Button
    Friend WithEvents tbVoice As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As Label
    Friend WithEvents btnVolume As Button
End Class
End Namespace
