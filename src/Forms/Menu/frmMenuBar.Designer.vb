Namespace Forms.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuBar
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuBar))
        Me.imgTreeList = New System.Windows.Forms.ImageList(Me.components)
        Me.statusBarMainLeft = New System.Windows.Forms.StatusStrip()
        Me.lblAction = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowTile = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowsMaximize = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowsArrangeIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrDate = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnMenu = New System.Windows.Forms.PictureBox()
        Me.pnlToolbar = New System.Windows.Forms.Panel()
        Me.statusBarMainCenter = New System.Windows.Forms.StatusStrip()
        Me.statusBarMainRight = New System.Windows.Forms.StatusStrip()
        Me.tmrMenuOpen = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMenuClose = New System.Windows.Forms.Timer(Me.components)
        Me.btnReduceIcon = New fenlaVio.Windows.Form.ToolStripButton()
        Me.btnExit = New fenlaVio.Windows.Form.ToolStripButton()
        Me.statusBarMainLeft.SuspendLayout()
        CType(Me.btnMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlToolbar.SuspendLayout()
        Me.statusBarMainRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgTreeList
        '
        Me.imgTreeList.ImageStream = CType(resources.GetObject("imgTreeList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTreeList.TransparentColor = System.Drawing.Color.White
        Me.imgTreeList.Images.SetKeyName(0, "Options.png")
        Me.imgTreeList.Images.SetKeyName(1, "db.png")
        Me.imgTreeList.Images.SetKeyName(2, "euro.png")
        Me.imgTreeList.Images.SetKeyName(3, "objects.png")
        Me.imgTreeList.Images.SetKeyName(4, "db7.png")
        Me.imgTreeList.Images.SetKeyName(5, "security blue.png")
        '
        'statusBarMainLeft
        '
        Me.statusBarMainLeft.BackColor = System.Drawing.Color.Transparent
        Me.statusBarMainLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.statusBarMainLeft.GripMargin = New System.Windows.Forms.Padding(0)
        Me.statusBarMainLeft.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblAction})
        Me.statusBarMainLeft.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.statusBarMainLeft.Location = New System.Drawing.Point(0, 0)
        Me.statusBarMainLeft.Name = "statusBarMainLeft"
        Me.statusBarMainLeft.ShowItemToolTips = True
        Me.statusBarMainLeft.Size = New System.Drawing.Size(447, 30)
        Me.statusBarMainLeft.SizingGrip = False
        Me.statusBarMainLeft.TabIndex = 3
        '
        'lblAction
        '
        Me.lblAction.BackColor = System.Drawing.Color.Transparent
        Me.lblAction.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblAction.Image = My.Resources.Resources.applications
        Me.lblAction.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAction.Margin = New System.Windows.Forms.Padding(160, 3, 0, 2)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(59, 25)
        Me.lblAction.Spring = True
        Me.lblAction.Text = "Pronto"
        Me.lblAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnWindows
        '
        Me.btnWindows.BackColor = System.Drawing.Color.Transparent
        Me.btnWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnWindowCascade, Me.btnWindowTile, Me.btnWindowsMaximize, Me.btnWindowsArrangeIcon, Me.btnWindowClose, Me.btnWindowSeparator})
        Me.btnWindows.ForeColor = System.Drawing.Color.Gainsboro
        Me.btnWindows.Image = My.Resources.Resources.windows
        Me.btnWindows.Name = "btnWindows"
        Me.btnWindows.Size = New System.Drawing.Size(28, 30)
        Me.btnWindows.ToolTipText = "Gestione finestre aperte"
        '
        'btnWindowCascade
        '
        Me.btnWindowCascade.Name = "btnWindowCascade"
        Me.btnWindowCascade.Size = New System.Drawing.Size(155, 22)
        Me.btnWindowCascade.Text = "&Sovrapponi"
        '
        'btnWindowTile
        '
        Me.btnWindowTile.Name = "btnWindowTile"
        Me.btnWindowTile.Size = New System.Drawing.Size(155, 22)
        Me.btnWindowTile.Text = "&Affianca "
        '
        'btnWindowsMaximize
        '
        Me.btnWindowsMaximize.Name = "btnWindowsMaximize"
        Me.btnWindowsMaximize.Size = New System.Drawing.Size(155, 22)
        Me.btnWindowsMaximize.Text = "&Massimizza"
        '
        'btnWindowsArrangeIcon
        '
        Me.btnWindowsArrangeIcon.Name = "btnWindowsArrangeIcon"
        Me.btnWindowsArrangeIcon.Size = New System.Drawing.Size(155, 22)
        Me.btnWindowsArrangeIcon.Text = "Riduci ad &icona"
        '
        'btnWindowClose
        '
        Me.btnWindowClose.Name = "btnWindowClose"
        Me.btnWindowClose.Size = New System.Drawing.Size(155, 22)
        Me.btnWindowClose.Text = "&Chiudi tutte"
        '
        'btnWindowSeparator
        '
        Me.btnWindowSeparator.Name = "btnWindowSeparator"
        Me.btnWindowSeparator.Size = New System.Drawing.Size(152, 6)
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnInfo})
        Me.btnHelp.ForeColor = System.Drawing.Color.Gainsboro
        Me.btnHelp.Image = My.Resources.Resources.help
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(28, 30)
        Me.btnHelp.ToolTipText = "Help"
        '
        'btnInfo
        '
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(156, 22)
        Me.btnInfo.Text = "&Informazioni su"
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDate.Image = My.Resources.Resources.Calendar
        Me.lblDate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDate.Margin = New System.Windows.Forms.Padding(6, 3, 0, 2)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(28, 25)
        Me.lblDate.Text = "-"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrDate
        '
        Me.tmrDate.Enabled = True
        Me.tmrDate.Interval = 1000
        '
        'btnMenu
        '
        Me.btnMenu.BackColor = System.Drawing.Color.Black
        Me.btnMenu.Image = My.Resources.Resources.Menu_Button
        Me.btnMenu.Location = New System.Drawing.Point(1, 0)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(158, 30)
        Me.btnMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnMenu.TabIndex = 12
        Me.btnMenu.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnMenu, "Pannello di controllo principale")
        '
        'pnlToolbar
        '
        Me.pnlToolbar.BackColor = System.Drawing.Color.Black
        Me.pnlToolbar.BackgroundImage = My.Resources.Resources.Form_Menu_Toolbar_Background
        Me.pnlToolbar.Controls.Add(Me.btnMenu)
        Me.pnlToolbar.Controls.Add(Me.statusBarMainLeft)
        Me.pnlToolbar.Controls.Add(Me.statusBarMainCenter)
        Me.pnlToolbar.Controls.Add(Me.statusBarMainRight)
        Me.pnlToolbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlToolbar.Location = New System.Drawing.Point(0, 0)
        Me.pnlToolbar.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlToolbar.Name = "pnlToolbar"
        Me.pnlToolbar.Size = New System.Drawing.Size(820, 30)
        Me.pnlToolbar.TabIndex = 14
        '
        'statusBarMainCenter
        '
        Me.statusBarMainCenter.BackColor = System.Drawing.Color.Transparent
        Me.statusBarMainCenter.Dock = System.Windows.Forms.DockStyle.Right
        Me.statusBarMainCenter.GripMargin = New System.Windows.Forms.Padding(0)
        Me.statusBarMainCenter.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.statusBarMainCenter.Location = New System.Drawing.Point(447, 0)
        Me.statusBarMainCenter.Name = "statusBarMainCenter"
        Me.statusBarMainCenter.ShowItemToolTips = True
        Me.statusBarMainCenter.Size = New System.Drawing.Size(202, 30)
        Me.statusBarMainCenter.SizingGrip = False
        Me.statusBarMainCenter.TabIndex = 14
        '
        'statusBarMainRight
        '
        Me.statusBarMainRight.BackColor = System.Drawing.Color.Transparent
        Me.statusBarMainRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.statusBarMainRight.GripMargin = New System.Windows.Forms.Padding(0)
        Me.statusBarMainRight.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblDate, Me.btnWindows, Me.btnHelp, Me.btnReduceIcon, Me.btnExit})
        Me.statusBarMainRight.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.statusBarMainRight.Location = New System.Drawing.Point(649, 0)
        Me.statusBarMainRight.Name = "statusBarMainRight"
        Me.statusBarMainRight.Size = New System.Drawing.Size(171, 30)
        Me.statusBarMainRight.SizingGrip = False
        Me.statusBarMainRight.TabIndex = 13
        '
        'tmrMenuOpen
        '
        Me.tmrMenuOpen.Interval = 30
        '
        'tmrMenuClose
        '
        Me.tmrMenuClose.Interval = 10
        '
        'btnReduceIcon
        '
        Me.btnReduceIcon.AutoSize = False
        Me.btnReduceIcon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnReduceIcon.Image = My.Resources.Resources.windows_ArrangeIcon
        Me.btnReduceIcon.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReduceIcon.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnReduceIcon.Name = "btnReduceIcon"
        Me.btnReduceIcon.Size = New System.Drawing.Size(32, 27)
        Me.btnReduceIcon.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btnExit
        '
        Me.btnExit.AutoSize = False
        Me.btnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExit.Image = My.Resources.Resources.windows_close
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(32, 27)
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(820, 30)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlToolbar)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DataPLAN"
        Me.statusBarMainLeft.ResumeLayout(False)
        Me.statusBarMainLeft.PerformLayout()
        CType(Me.btnMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlToolbar.ResumeLayout(False)
        Me.pnlToolbar.PerformLayout()
        Me.statusBarMainRight.ResumeLayout(False)
        Me.statusBarMainRight.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrDate As System.Windows.Forms.Timer
    Friend WithEvents contextTabCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnMenu As System.Windows.Forms.PictureBox
    Friend WithEvents btnWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWindowCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWindowTile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWindowsArrangeIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWindowClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlToolbar As System.Windows.Forms.Panel
    Friend WithEvents tmrMenuOpen As System.Windows.Forms.Timer
    Friend WithEvents tmrMenuClose As System.Windows.Forms.Timer
    Public WithEvents statusBarMainLeft As System.Windows.Forms.StatusStrip
    Public WithEvents lblAction As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents btnHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents imgTreeList As System.Windows.Forms.ImageList
    Friend WithEvents btnWindowSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnWindowsMaximize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExit As fenlaVio.Windows.Form.ToolStripButton
    Friend WithEvents btnReduceIcon As fenlaVio.Windows.Form.ToolStripButton
    Public WithEvents statusBarMainCenter As System.Windows.Forms.StatusStrip
    Public WithEvents statusBarMainRight As System.Windows.Forms.StatusStrip

End Class
End Namespace
