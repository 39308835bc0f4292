Imports fenlaVio.Windows.Form
Namespace Global.fenlaVio.Windows.Security
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicense
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicense))
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtLicense = New fenlaVio.Windows.Form.TextBox()
        Me.lblCODE = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSerialNew2 = New fenlaVio.Windows.Form.Label()
        Me.lblSerialNew5 = New fenlaVio.Windows.Form.Label()
        Me.lblSerialNew1 = New fenlaVio.Windows.Form.Label()
        Me.lblSerialNew3 = New fenlaVio.Windows.Form.Label()
        Me.lblSerialNew4 = New fenlaVio.Windows.Form.Label()
        Me.SuspendLayout()
        '
        'lblMessaggio
        '
        Me.lblMessaggio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessaggio.BackColor = System.Drawing.Color.Gainsboro
        Me.lblMessaggio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessaggio.ForeColor = System.Drawing.Color.Black
        Me.lblMessaggio.Location = New System.Drawing.Point(12, 9)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.Size = New System.Drawing.Size(524, 28)
        Me.lblMessaggio.TabIndex = 12
        Me.lblMessaggio.Text = "Inserire il codice di attivazione"
        Me.lblMessaggio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.OK
        Me.btnOK.Location = New System.Drawing.Point(196, 119)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(277, 119)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Annulla"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtLicense
        '
        Me.txtLicense.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtLicense.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtLicense.Location = New System.Drawing.Point(157, 82)
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.Size = New System.Drawing.Size(223, 20)
        Me.txtLicense.TabIndex = 0
        Me.txtLicense.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCODE
        '
        Me.lblCODE.AutoSize = True
        Me.lblCODE.BackColor = System.Drawing.Color.Transparent
        Me.lblCODE.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblCODE.Location = New System.Drawing.Point(49, 133)
        Me.lblCODE.Name = "lblCODE"
        Me.lblCODE.Size = New System.Drawing.Size(42, 13)
        Me.lblCODE.TabIndex = 13
        Me.lblCODE.Text = "lblCode"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(9, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Codice:"
        '
        'lblSerialNew2
        '
        Me.lblSerialNew2.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNew2.BorderColor = System.Drawing.Color.Black
        Me.lblSerialNew2.ForeColor = System.Drawing.Color.DimGray
        Me.lblSerialNew2.Location = New System.Drawing.Point(12, 44)
        Me.lblSerialNew2.Name = "lblSerialNew2"
        Me.lblSerialNew2.Size = New System.Drawing.Size(100, 23)
        Me.lblSerialNew2.TabIndex = 15
        Me.lblSerialNew2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSerialNew5
        '
        Me.lblSerialNew5.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNew5.BorderColor = System.Drawing.Color.Black
        Me.lblSerialNew5.ForeColor = System.Drawing.Color.DimGray
        Me.lblSerialNew5.Location = New System.Drawing.Point(118, 44)
        Me.lblSerialNew5.Name = "lblSerialNew5"
        Me.lblSerialNew5.Size = New System.Drawing.Size(100, 23)
        Me.lblSerialNew5.TabIndex = 16
        Me.lblSerialNew5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSerialNew1
        '
        Me.lblSerialNew1.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNew1.BorderColor = System.Drawing.Color.Black
        Me.lblSerialNew1.ForeColor = System.Drawing.Color.DimGray
        Me.lblSerialNew1.Location = New System.Drawing.Point(224, 44)
        Me.lblSerialNew1.Name = "lblSerialNew1"
        Me.lblSerialNew1.Size = New System.Drawing.Size(100, 23)
        Me.lblSerialNew1.TabIndex = 17
        Me.lblSerialNew1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSerialNew3
        '
        Me.lblSerialNew3.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNew3.BorderColor = System.Drawing.Color.Black
        Me.lblSerialNew3.ForeColor = System.Drawing.Color.DimGray
        Me.lblSerialNew3.Location = New System.Drawing.Point(330, 44)
        Me.lblSerialNew3.Name = "lblSerialNew3"
        Me.lblSerialNew3.Size = New System.Drawing.Size(100, 23)
        Me.lblSerialNew3.TabIndex = 18
        Me.lblSerialNew3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSerialNew4
        '
        Me.lblSerialNew4.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNew4.BorderColor = System.Drawing.Color.Black
        Me.lblSerialNew4.ForeColor = System.Drawing.Color.DimGray
        Me.lblSerialNew4.Location = New System.Drawing.Point(436, 44)
        Me.lblSerialNew4.Name = "lblSerialNew4"
        Me.lblSerialNew4.Size = New System.Drawing.Size(100, 23)
        Me.lblSerialNew4.TabIndex = 19
        Me.lblSerialNew4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmLicense
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.header_menu
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(548, 154)
        Me.Controls.Add(Me.lblSerialNew4)
        Me.Controls.Add(Me.lblSerialNew3)
        Me.Controls.Add(Me.lblSerialNew1)
        Me.Controls.Add(Me.lblSerialNew5)
        Me.Controls.Add(Me.lblSerialNew2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCODE)
        Me.Controls.Add(Me.txtLicense)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblMessaggio)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attivazione..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtLicense As fenlaVio.Windows.Form.TextBox
    Friend WithEvents lblCODE As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSerialNew2 As fenlaVio.Windows.Form.Label
    Friend WithEvents lblSerialNew5 As fenlaVio.Windows.Form.Label
    Friend WithEvents lblSerialNew1 As fenlaVio.Windows.Form.Label
    Friend WithEvents lblSerialNew3 As fenlaVio.Windows.Form.Label
    Friend WithEvents lblSerialNew4 As fenlaVio.Windows.Form.Label
End Class
End Namespace
