Namespace Forms.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuControlPanel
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.tvMenu = New System.Windows.Forms.TreeView()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.pnlMenuTop = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnMenuClose = New System.Windows.Forms.PictureBox()
        Me.btnMenuExit = New System.Windows.Forms.PictureBox()
        Me.pnlMenuButton = New System.Windows.Forms.Panel()
        Me.chkMenuTileOnSelected = New System.Windows.Forms.CheckBox()
        Me.chkMenuCloseOnSelected = New System.Windows.Forms.CheckBox()
        Me.Label1 = New Label()
        Me.Label6 = New Label()
        Me.pnlMenu.SuspendLayout()
        Me.pnlMenuTop.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnMenuClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnMenuExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenuButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMenu
        '
        Me.pnlMenu.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMenu.Controls.Add(Me.tvMenu)
        Me.pnlMenu.Controls.Add(Me.tsMenu)
        Me.pnlMenu.Controls.Add(Me.pnlMenuTop)
        Me.pnlMenu.Controls.Add(Me.pnlMenuButton)
        Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(488, 382)
        Me.pnlMenu.TabIndex = 11
        '
        'tvMenu
        '
        Me.tvMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvMenu.Indent = 19
        Me.tvMenu.ItemHeight = 20
        Me.tvMenu.Location = New System.Drawing.Point(103, 54)
        Me.tvMenu.Name = "tvMenu"
        Me.tvMenu.Size = New System.Drawing.Size(383, 311)
        Me.tvMenu.TabIndex = 9
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.tsMenu.Enabled = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(0, 54)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(4)
        Me.tsMenu.Size = New System.Drawing.Size(103, 311)
        Me.tsMenu.TabIndex = 6
        '
        'pnlMenuTop
        '
        Me.pnlMenuTop.BackgroundImage = My.Resources.Resources.header_menu
        Me.pnlMenuTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenuTop.Controls.Add(Me.PictureBox1)
        Me.pnlMenuTop.Controls.Add(Me.btnMenuClose)
        Me.pnlMenuTop.Controls.Add(Me.Label1)
        Me.pnlMenuTop.Controls.Add(Me.btnMenuExit)
        Me.pnlMenuTop.Controls.Add(Me.Label6)
        Me.pnlMenuTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMenuTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenuTop.Name = "pnlMenuTop"
        Me.pnlMenuTop.Size = New System.Drawing.Size(486, 54)
        Me.pnlMenuTop.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.folder
        Me.PictureBox1.Location = New System.Drawing.Point(3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 47)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'btnMenuClose
        '
        Me.btnMenuClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenuClose.BackColor = System.Drawing.Color.Transparent
        Me.btnMenuClose.Image = My.Resources.Resources.button_close_nofocus
        Me.btnMenuClose.Location = New System.Drawing.Point(441, 0)
        Me.btnMenuClose.Name = "btnMenuClose"
        Me.btnMenuClose.Size = New System.Drawing.Size(42, 54)
        Me.btnMenuClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnMenuClose.TabIndex = 6
        Me.btnMenuClose.TabStop = False
        '
        'btnMenuExit
        '
        Me.btnMenuExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenuExit.BackColor = System.Drawing.Color.Transparent
        Me.btnMenuExit.Image = My.Resources.Resources.button_shutdown_nofocus
        Me.btnMenuExit.Location = New System.Drawing.Point(393, 0)
        Me.btnMenuExit.Name = "btnMenuExit"
        Me.btnMenuExit.Size = New System.Drawing.Size(42, 54)
        Me.btnMenuExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnMenuExit.TabIndex = 4
        Me.btnMenuExit.TabStop = False
        '
        'pnlMenuButton
        '
        Me.pnlMenuButton.BackColor = System.Drawing.Color.White
        Me.pnlMenuButton.BackgroundImage = My.Resources.Resources.header_menu
        Me.pnlMenuButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenuButton.Controls.Add(Me.chkMenuTileOnSelected)
        Me.pnlMenuButton.Controls.Add(Me.chkMenuCloseOnSelected)
        Me.pnlMenuButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMenuButton.Location = New System.Drawing.Point(0, 365)
        Me.pnlMenuButton.Name = "pnlMenuButton"
        Me.pnlMenuButton.Size = New System.Drawing.Size(486, 15)
        Me.pnlMenuButton.TabIndex = 14
        '
        'chkMenuTileOnSelected
        '
        Me.chkMenuTileOnSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMenuTileOnSelected.AutoSize = True
        Me.chkMenuTileOnSelected.BackColor = System.Drawing.Color.Transparent
        Me.chkMenuTileOnSelected.Location = New System.Drawing.Point(358, 0)
        Me.chkMenuTileOnSelected.Name = "chkMenuTileOnSelected"
        Me.chkMenuTileOnSelected.Size = New System.Drawing.Size(125, 17)
        Me.chkMenuTileOnSelected.TabIndex = 1
        Me.chkMenuTileOnSelected.TabStop = False
        Me.chkMenuTileOnSelected.Text = "affianca su selezione"
        Me.chkMenuTileOnSelected.UseVisualStyleBackColor = False
        '
        'chkMenuCloseOnSelected
        '
        Me.chkMenuCloseOnSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMenuCloseOnSelected.AutoSize = True
        Me.chkMenuCloseOnSelected.BackColor = System.Drawing.Color.Transparent
        Me.chkMenuCloseOnSelected.Location = New System.Drawing.Point(242, 0)
        Me.chkMenuCloseOnSelected.Name = "chkMenuCloseOnSelected"
        Me.chkMenuCloseOnSelected.Size = New System.Drawing.Size(115, 17)
        Me.chkMenuCloseOnSelected.TabIndex = 0
        Me.chkMenuCloseOnSelected.TabStop = False
        Me.chkMenuCloseOnSelected.Text = "chiudi su selezione"
        Me.chkMenuCloseOnSelected.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(74, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(313, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Pannello di controllo..."
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkGray
        Me.Label6.Location = New System.Drawing.Point(63, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(324, 20)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "MENU"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMenuControlPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 382)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenuControlPanel"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenuTop.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnMenuClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnMenuExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenuButton.ResumeLayout(False)
        Me.pnlMenuButton.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Public WithEvents tvMenu As System.Windows.Forms.TreeView
    Public WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents pnlMenuTop As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenuClose As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnMenuExit As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As Label
    Public WithEvents pnlMenuButton As System.Windows.Forms.Panel
    Public WithEvents chkMenuTileOnSelected As System.Windows.Forms.CheckBox
    Public WithEvents chkMenuCloseOnSelected As System.Windows.Forms.CheckBox
End Class
End Namespace
