Imports fenlaVio.Windows.Form
Namespace Global.fenlaVio.Windows.Security
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents txtPassword As fenlaVio.Windows.Form.TextBox
    Friend WithEvents btnOK As fenlaVio.Windows.Form.Button
    Friend WithEvents btnCancel As fenlaVio.Windows.Form.Button

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.txtPassword = New fenlaVio.Windows.Form.TextBox()
        Me.btnOK = New fenlaVio.Windows.Form.Button()
        Me.btnCancel = New fenlaVio.Windows.Form.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnQuestion = New System.Windows.Forms.LinkLabel()
        Me.btnServer = New System.Windows.Forms.LinkLabel()
        Me.fbdServer = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmbUsername = New fenlaVio.Windows.Form.ComboBox()
        Me.pnlBottonLine = New System.Windows.Forms.Panel()
        Me.pnlTopLine = New System.Windows.Forms.Panel()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'UsernameLabel
        '
        Me.UsernameLabel.AutoSize = True
        Me.UsernameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UsernameLabel.Location = New System.Drawing.Point(12, 81)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(71, 13)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "&Nome utente:"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLabel.Location = New System.Drawing.Point(27, 114)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(56, 13)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "&Password:"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtPassword.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtPassword.Location = New System.Drawing.Point(89, 111)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(251, 20)
        Me.txtPassword.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btnOK.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btnOK.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.OK
        Me.btnOK.Location = New System.Drawing.Point(98, 142)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btnCancel.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(179, 142)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Annulla"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Panel1.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.login
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 60)
        Me.Panel1.TabIndex = 6
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.Form_Menu_Toolbar_Background
        Me.pnlBottom.Controls.Add(Me.btnQuestion)
        Me.pnlBottom.Controls.Add(Me.btnServer)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.ForeColor = System.Drawing.Color.White
        Me.pnlBottom.Location = New System.Drawing.Point(0, 177)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(352, 30)
        Me.pnlBottom.TabIndex = 7
        '
        'btnQuestion
        '
        Me.btnQuestion.AutoSize = True
        Me.btnQuestion.BackColor = System.Drawing.Color.Transparent
        Me.btnQuestion.LinkColor = System.Drawing.Color.Gainsboro
        Me.btnQuestion.Location = New System.Drawing.Point(12, 8)
        Me.btnQuestion.Name = "btnQuestion"
        Me.btnQuestion.Size = New System.Drawing.Size(145, 13)
        Me.btnQuestion.TabIndex = 1
        Me.btnQuestion.TabStop = True
        Me.btnQuestion.Text = "Hai dimenticato la password?"
        Me.btnQuestion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnServer
        '
        Me.btnServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnServer.AutoSize = True
        Me.btnServer.BackColor = System.Drawing.Color.Transparent
        Me.btnServer.LinkColor = System.Drawing.Color.Gainsboro
        Me.btnServer.Location = New System.Drawing.Point(202, 8)
        Me.btnServer.Name = "btnServer"
        Me.btnServer.Size = New System.Drawing.Size(138, 13)
        Me.btnServer.TabIndex = 2
        Me.btnServer.TabStop = True
        Me.btnServer.Text = "Cambia il percorso al Server"
        Me.btnServer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fbdServer
        '
        '
        'cmbUsername
        '
        Me.cmbUsername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUsername.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbUsername.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUsername.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbUsername.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbUsername.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUsername.FormattingEnabled = True
        Me.cmbUsername.Location = New System.Drawing.Point(89, 78)
        Me.cmbUsername.Name = "cmbUsername"
        Me.cmbUsername.Size = New System.Drawing.Size(251, 21)
        Me.cmbUsername.TabIndex = 2
        '
        'pnlBottonLine
        '
        Me.pnlBottonLine.BackColor = System.Drawing.Color.MidnightBlue
        Me.pnlBottonLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottonLine.Location = New System.Drawing.Point(0, 176)
        Me.pnlBottonLine.Name = "pnlBottonLine"
        Me.pnlBottonLine.Size = New System.Drawing.Size(352, 1)
        Me.pnlBottonLine.TabIndex = 3
        '
        'pnlTopLine
        '
        Me.pnlTopLine.BackColor = System.Drawing.Color.MidnightBlue
        Me.pnlTopLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTopLine.Location = New System.Drawing.Point(0, 60)
        Me.pnlTopLine.Name = "pnlTopLine"
        Me.pnlTopLine.Size = New System.Drawing.Size(352, 2)
        Me.pnlTopLine.TabIndex = 8
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Gray
        Me.lblVersion.Location = New System.Drawing.Point(260, 157)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(91, 14)
        Me.lblVersion.TabIndex = 17
        Me.lblVersion.Text = "Versione"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmLogin
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.header_menu
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(352, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.pnlTopLine)
        Me.Controls.Add(Me.pnlBottonLine)
        Me.Controls.Add(Me.cmbUsername)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.TopMost = True
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnServer As System.Windows.Forms.LinkLabel
    Friend WithEvents fbdServer As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnQuestion As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlBottonLine As System.Windows.Forms.Panel
    Friend WithEvents pnlTopLine As System.Windows.Forms.Panel
    Friend WithEvents cmbUsername As fenlaVio.Windows.Form.ComboBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label

End Class
End Namespace
