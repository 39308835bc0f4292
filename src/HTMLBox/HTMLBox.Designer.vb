Namespace HTMLBox

Partial Class HTMLBox
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents wbBody As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTextAlignLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextAlignCenter As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextAlignRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextAlignNone As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTextListNumber As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextListBullet As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextDentOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextListIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTextWebLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextWebLink As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextWebPicture As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnTextForeColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextUndeline As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextItalic As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTextBold As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbFontSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmbFontName As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ts As System.Windows.Forms.ToolStrip

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.cmbFontName = New System.Windows.Forms.ToolStripComboBox()
        Me.cmbFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.btnTextBold = New System.Windows.Forms.ToolStripButton()
        Me.btnTextItalic = New System.Windows.Forms.ToolStripButton()
        Me.btnTextUndeline = New System.Windows.Forms.ToolStripButton()
        Me.btnTextForeColor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTextAlignLeft = New System.Windows.Forms.ToolStripButton()
        Me.btnTextAlignCenter = New System.Windows.Forms.ToolStripButton()
        Me.btnTextAlignRight = New System.Windows.Forms.ToolStripButton()
        Me.btnTextAlignNone = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTextListNumber = New System.Windows.Forms.ToolStripButton()
        Me.btnTextListBullet = New System.Windows.Forms.ToolStripButton()
        Me.btnTextDentOut = New System.Windows.Forms.ToolStripButton()
        Me.btnTextListIn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTextWebLine = New System.Windows.Forms.ToolStripButton()
        Me.btnTextWebLink = New System.Windows.Forms.ToolStripButton()
        Me.btnTextWebPicture = New System.Windows.Forms.ToolStripButton()
        Me.wbBody = New System.Windows.Forms.WebBrowser()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbFontName, Me.cmbFontSize, Me.btnTextBold, Me.btnTextItalic, Me.btnTextUndeline, Me.btnTextForeColor, Me.ToolStripSeparator1, Me.btnTextAlignLeft, Me.btnTextAlignCenter, Me.btnTextAlignRight, Me.btnTextAlignNone, Me.ToolStripSeparator2, Me.btnTextListNumber, Me.btnTextListBullet, Me.btnTextDentOut, Me.btnTextListIn, Me.ToolStripSeparator3, Me.btnTextWebLine, Me.btnTextWebLink, Me.btnTextWebPicture})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Padding = New System.Windows.Forms.Padding(2)
        Me.ts.Size = New System.Drawing.Size(587, 27)
        Me.ts.TabIndex = 0
        Me.ts.Text = "ToolStrip1"
        '
        'cmbFontName
        '
        Me.cmbFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFontName.Name = "cmbFontName"
        Me.cmbFontName.Size = New System.Drawing.Size(150, 23)
        Me.cmbFontName.ToolTipText = "Tipo di carattere"
        '
        'cmbFontSize
        '
        Me.cmbFontSize.AutoSize = False
        Me.cmbFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFontSize.Name = "cmbFontSize"
        Me.cmbFontSize.Size = New System.Drawing.Size(36, 21)
        Me.cmbFontSize.ToolTipText = "Dimensione carattere"
        '
        'btnTextBold
        '
        Me.btnTextBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextBold.Image = My.Resources.Resources.Bold
        Me.btnTextBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextBold.Name = "btnTextBold"
        Me.btnTextBold.Size = New System.Drawing.Size(23, 20)
        Me.btnTextBold.Text = "Grassetto"
        '
        'btnTextItalic
        '
        Me.btnTextItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextItalic.Image = My.Resources.Resources.Italic
        Me.btnTextItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextItalic.Name = "btnTextItalic"
        Me.btnTextItalic.Size = New System.Drawing.Size(23, 20)
        Me.btnTextItalic.Text = "ToolStripButton1"
        Me.btnTextItalic.ToolTipText = "Corsivo"
        '
        'btnTextUndeline
        '
        Me.btnTextUndeline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextUndeline.Image = My.Resources.Resources.font_underline
        Me.btnTextUndeline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextUndeline.Name = "btnTextUndeline"
        Me.btnTextUndeline.Size = New System.Drawing.Size(23, 20)
        Me.btnTextUndeline.Text = "ToolStripButton2"
        Me.btnTextUndeline.ToolTipText = "Sottolineato"
        '
        'btnTextForeColor
        '
        Me.btnTextForeColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextForeColor.Image = My.Resources.Resources.Forecolor
        Me.btnTextForeColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextForeColor.Name = "btnTextForeColor"
        Me.btnTextForeColor.Size = New System.Drawing.Size(23, 20)
        Me.btnTextForeColor.Text = "ToolStripButton1"
        Me.btnTextForeColor.ToolTipText = "Colore carattere"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'btnTextAlignLeft
        '
        Me.btnTextAlignLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextAlignLeft.Image = My.Resources.Resources.align_left
        Me.btnTextAlignLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextAlignLeft.Name = "btnTextAlignLeft"
        Me.btnTextAlignLeft.Size = New System.Drawing.Size(23, 20)
        Me.btnTextAlignLeft.Text = "ToolStripButton1"
        Me.btnTextAlignLeft.ToolTipText = "Allinea a sinistra"
        '
        'btnTextAlignCenter
        '
        Me.btnTextAlignCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextAlignCenter.Image = My.Resources.Resources.align_center
        Me.btnTextAlignCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextAlignCenter.Name = "btnTextAlignCenter"
        Me.btnTextAlignCenter.Size = New System.Drawing.Size(23, 20)
        Me.btnTextAlignCenter.Text = "ToolStripButton1"
        Me.btnTextAlignCenter.ToolTipText = "Centra"
        '
        'btnTextAlignRight
        '
        Me.btnTextAlignRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextAlignRight.Image = My.Resources.Resources.align_right
        Me.btnTextAlignRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextAlignRight.Name = "btnTextAlignRight"
        Me.btnTextAlignRight.Size = New System.Drawing.Size(23, 20)
        Me.btnTextAlignRight.Text = "ToolStripButton1"
        Me.btnTextAlignRight.ToolTipText = "Allinea a destra"
        '
        'btnTextAlignNone
        '
        Me.btnTextAlignNone.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextAlignNone.Image = My.Resources.Resources.align_none
        Me.btnTextAlignNone.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextAlignNone.Name = "btnTextAlignNone"
        Me.btnTextAlignNone.Size = New System.Drawing.Size(23, 20)
        Me.btnTextAlignNone.Text = "ToolStripButton1"
        Me.btnTextAlignNone.ToolTipText = "Giustifica"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'btnTextListNumber
        '
        Me.btnTextListNumber.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextListNumber.Image = My.Resources.Resources.List_Numbered
        Me.btnTextListNumber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextListNumber.Name = "btnTextListNumber"
        Me.btnTextListNumber.Size = New System.Drawing.Size(23, 20)
        Me.btnTextListNumber.Text = "ToolStripButton1"
        Me.btnTextListNumber.ToolTipText = "Elenco numerato"
        '
        'btnTextListBullet
        '
        Me.btnTextListBullet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextListBullet.Image = My.Resources.Resources.List_Bullets
        Me.btnTextListBullet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextListBullet.Name = "btnTextListBullet"
        Me.btnTextListBullet.Size = New System.Drawing.Size(23, 20)
        Me.btnTextListBullet.Text = "ToolStripButton1"
        Me.btnTextListBullet.ToolTipText = "Elenco puntato"
        '
        'btnTextDentOut
        '
        Me.btnTextDentOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextDentOut.Image = My.Resources.Resources.Outdent
        Me.btnTextDentOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextDentOut.Name = "btnTextDentOut"
        Me.btnTextDentOut.Size = New System.Drawing.Size(23, 20)
        Me.btnTextDentOut.Text = "ToolStripButton1"
        Me.btnTextDentOut.ToolTipText = "Riduci rientro"
        '
        'btnTextListIn
        '
        Me.btnTextListIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextListIn.Image = My.Resources.Resources.Indent
        Me.btnTextListIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextListIn.Name = "btnTextListIn"
        Me.btnTextListIn.Size = New System.Drawing.Size(23, 20)
        Me.btnTextListIn.Text = "ToolStripButton1"
        Me.btnTextListIn.ToolTipText = "Aumenta rientro"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'btnTextWebLine
        '
        Me.btnTextWebLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextWebLine.Image = My.Resources.Resources.insert_line
        Me.btnTextWebLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextWebLine.Name = "btnTextWebLine"
        Me.btnTextWebLine.Size = New System.Drawing.Size(23, 20)
        Me.btnTextWebLine.Text = "ToolStripButton1"
        Me.btnTextWebLine.ToolTipText = "Insrisci linea"
        '
        'btnTextWebLink
        '
        Me.btnTextWebLink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextWebLink.Image = My.Resources.Resources.InsertHyperlink
        Me.btnTextWebLink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextWebLink.Name = "btnTextWebLink"
        Me.btnTextWebLink.Size = New System.Drawing.Size(23, 20)
        Me.btnTextWebLink.Text = "ToolStripButton1"
        Me.btnTextWebLink.ToolTipText = "Inserisci collegamento ipertestuale"
        '
        'btnTextWebPicture
        '
        Me.btnTextWebPicture.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextWebPicture.Image = My.Resources.Resources.InsertPicture
        Me.btnTextWebPicture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextWebPicture.Name = "btnTextWebPicture"
        Me.btnTextWebPicture.Size = New System.Drawing.Size(23, 20)
        Me.btnTextWebPicture.Text = "ToolStripButton1"
        Me.btnTextWebPicture.ToolTipText = "Inserisci immagine"
        '
        'wbBody
        '
        Me.wbBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbBody.Location = New System.Drawing.Point(0, 27)
        Me.wbBody.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbBody.Name = "wbBody"
        Me.wbBody.Size = New System.Drawing.Size(587, 380)
        Me.wbBody.TabIndex = 1
        '
        'HTMLBox
        '
        Me.Controls.Add(Me.wbBody)
        Me.Controls.Add(Me.ts)
        Me.Name = "HTMLBox"
        Me.Size = New System.Drawing.Size(587, 407)
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
