Namespace MessageBox
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageBox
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
        Me.txtDetails = New System.Windows.Forms.TextBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnInfo = New System.Windows.Forms.Button
        Me.imgIcon = New System.Windows.Forms.PictureBox
        Me.pnlMessage = New System.Windows.Forms.Panel
        Me.btn03 = New fenlaVio.Windows.Form.Button
        Me.btn02 = New fenlaVio.Windows.Form.Button
        Me.btn01 = New fenlaVio.Windows.Form.Button
        CType(Me.imgIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDetails
        '
        Me.txtDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetails.BackColor = System.Drawing.SystemColors.Window
        Me.txtDetails.Location = New System.Drawing.Point(10, 138)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ReadOnly = True
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetails.Size = New System.Drawing.Size(428, 154)
        Me.txtDetails.TabIndex = 5
        Me.txtDetails.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(4, 7)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(331, 20)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "lblMessage"
        '
        'btnInfo
        '
        Me.btnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInfo.Image = My.Resources.Resources.expand
        Me.btnInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInfo.Location = New System.Drawing.Point(299, 107)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.btnInfo.Size = New System.Drawing.Size(139, 24)
        Me.btnInfo.TabIndex = 4
        Me.btnInfo.Text = "&Ulteriori informazioni"
        Me.btnInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'imgIcon
        '
        Me.imgIcon.BackColor = System.Drawing.Color.White
        Me.imgIcon.Image = My.Resources.Resources.Information_32
        Me.imgIcon.Location = New System.Drawing.Point(0, 0)
        Me.imgIcon.Name = "imgIcon"
        Me.imgIcon.Size = New System.Drawing.Size(70, 100)
        Me.imgIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgIcon.TabIndex = 4
        Me.imgIcon.TabStop = False
        '
        'pnlMessage
        '
        Me.pnlMessage.AutoScroll = True
        Me.pnlMessage.BackColor = System.Drawing.Color.White
        Me.pnlMessage.Controls.Add(Me.lblMessage)
        Me.pnlMessage.Location = New System.Drawing.Point(70, 0)
        Me.pnlMessage.Name = "pnlMessage"
        Me.pnlMessage.Size = New System.Drawing.Size(380, 100)
        Me.pnlMessage.TabIndex = 6
        '
        'btn03
        '
        Me.btn03.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btn03.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btn03.Image = My.Resources.Resources.Cancel
        Me.btn03.Location = New System.Drawing.Point(225, 107)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(66, 24)
        Me.btn03.TabIndex = 2
        Me.btn03.Text = "&Annulla"
        Me.btn03.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn03.UseVisualStyleBackColor = True
        '
        'btn02
        '
        Me.btn02.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btn02.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btn02.Image = My.Resources.Resources.abort
        Me.btn02.Location = New System.Drawing.Point(153, 107)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(66, 24)
        Me.btn02.TabIndex = 1
        Me.btn02.Text = "&No"
        Me.btn02.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn02.UseVisualStyleBackColor = True
        '
        'btn01
        '
        Me.btn01.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btn01.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btn01.Image = My.Resources.Resources.OK
        Me.btn01.Location = New System.Drawing.Point(81, 107)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(66, 24)
        Me.btn01.TabIndex = 3
        Me.btn01.Text = "&Si"
        Me.btn01.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn01.UseVisualStyleBackColor = True
        '
        'frmMessageBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 304)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlMessage)
        Me.Controls.Add(Me.btn03)
        Me.Controls.Add(Me.btn02)
        Me.Controls.Add(Me.btn01)
        Me.Controls.Add(Me.imgIcon)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.txtDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessageBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Titolo"
        CType(Me.imgIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMessage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents imgIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btn01 As fenlaVio.Windows.Form.Button
    Friend WithEvents btn02 As fenlaVio.Windows.Form.Button
    Friend WithEvents btn03 As fenlaVio.Windows.Form.Button
    Friend WithEvents pnlMessage As System.Windows.Forms.Panel
End Class
End Namespace
