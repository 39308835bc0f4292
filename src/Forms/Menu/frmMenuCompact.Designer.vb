Namespace Forms.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuCompact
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuCompact))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnWebPLAN = New System.Windows.Forms.LinkLabel()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.imgLogo = New System.Windows.Forms.PictureBox()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.btnHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindows = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnWindowCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowTile = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowsMaximize = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowsArrangeIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWindowClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlBotton = New System.Windows.Forms.Panel()
        Me.lvMenu = New System.Windows.Forms.ListView()
        Me.lvMenuImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitterAssistant = New System.Windows.Forms.Splitter()
        Me.SplitterMenu = New System.Windows.Forms.Splitter()
        Me.AssistantCtrl = New fenlaVio.Windows.Form.Assistant.Assistant()
        Me.tvMenu = New System.Windows.Forms.TreeView()
        Me.tvMenuImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.lblAction = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsQuickBar = New System.Windows.Forms.ToolStrip()
        Me.tmrDate = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.pnlBotton.SuspendLayout()
        Me.ssMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.pnlTop.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.Form_Menu_Background
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.btnWebPLAN)
        Me.pnlTop.Controls.Add(Me.lblVersion)
        Me.pnlTop.Controls.Add(Me.imgLogo)
        Me.pnlTop.Controls.Add(Me.tsMain)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(766, 129)
        Me.pnlTop.TabIndex = 0
        '
        'btnWebPLAN
        '
        Me.btnWebPLAN.ActiveLinkColor = System.Drawing.Color.Gray
        Me.btnWebPLAN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWebPLAN.AutoSize = True
        Me.btnWebPLAN.BackColor = System.Drawing.Color.Transparent
        Me.btnWebPLAN.LinkColor = System.Drawing.Color.Black
        Me.btnWebPLAN.Location = New System.Drawing.Point(686, 66)
        Me.btnWebPLAN.Name = "btnWebPLAN"
        Me.btnWebPLAN.Size = New System.Drawing.Size(70, 13)
        Me.btnWebPLAN.TabIndex = 3
        Me.btnWebPLAN.TabStop = True
        Me.btnWebPLAN.Text = "www.vendor.example"
        Me.btnWebPLAN.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Location = New System.Drawing.Point(170, 39)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(52, 13)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "lblVersion"
        '
        'imgLogo
        '
        Me.imgLogo.BackColor = System.Drawing.Color.Transparent
        Me.imgLogo.ErrorImage = Nothing
        Me.imgLogo.InitialImage = Nothing
        Me.imgLogo.Location = New System.Drawing.Point(4, 4)
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Size = New System.Drawing.Size(150, 75)
        Me.imgLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLogo.TabIndex = 0
        Me.imgLogo.TabStop = False
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.Black
        Me.tsMain.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.Form_Menu_Toolbar_Background1
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHelp, Me.btnWindows})
        Me.tsMain.Location = New System.Drawing.Point(0, 82)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Padding = New System.Windows.Forms.Padding(4)
        Me.tsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsMain.Size = New System.Drawing.Size(766, 47)
        Me.tsMain.TabIndex = 1
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnInfo})
        Me.btnHelp.ForeColor = System.Drawing.Color.White
        Me.btnHelp.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.info_32
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.ShowDropDownArrow = False
        Me.btnHelp.Size = New System.Drawing.Size(36, 36)
        Me.btnHelp.Text = "Informazioni"
        '
        'btnInfo
        '
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(165, 22)
        Me.btnInfo.Text = "&Informazioni su..."
        '
        'btnWindows
        '
        Me.btnWindows.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnWindows.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnWindowCascade, Me.btnWindowTile, Me.btnWindowsMaximize, Me.btnWindowsArrangeIcon, Me.btnWindowClose})
        Me.btnWindows.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.windows_32
        Me.btnWindows.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnWindows.Name = "btnWindows"
        Me.btnWindows.ShowDropDownArrow = False
        Me.btnWindows.Size = New System.Drawing.Size(36, 36)
        Me.btnWindows.Text = "Gestione finestre"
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
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(169, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(587, 30)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "lblTitle"
        '
        'pnlBotton
        '
        Me.pnlBotton.BackColor = System.Drawing.Color.Silver
        Me.pnlBotton.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.header_menu
        Me.pnlBotton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlBotton.Controls.Add(Me.lvMenu)
        Me.pnlBotton.Controls.Add(Me.SplitterAssistant)
        Me.pnlBotton.Controls.Add(Me.SplitterMenu)
        Me.pnlBotton.Controls.Add(Me.AssistantCtrl)
        Me.pnlBotton.Controls.Add(Me.tvMenu)
        Me.pnlBotton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBotton.Location = New System.Drawing.Point(0, 129)
        Me.pnlBotton.Name = "pnlBotton"
        Me.pnlBotton.Size = New System.Drawing.Size(766, 280)
        Me.pnlBotton.TabIndex = 2
        '
        'lvMenu
        '
        Me.lvMenu.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvMenu.FullRowSelect = True
        Me.lvMenu.GridLines = True
        Me.lvMenu.HotTracking = True
        Me.lvMenu.HoverSelection = True
        Me.lvMenu.LargeImageList = Me.lvMenuImageList
        Me.lvMenu.Location = New System.Drawing.Point(191, 0)
        Me.lvMenu.MultiSelect = False
        Me.lvMenu.Name = "lvMenu"
        Me.lvMenu.Size = New System.Drawing.Size(442, 280)
        Me.lvMenu.TabIndex = 1
        Me.lvMenu.UseCompatibleStateImageBehavior = False
        '
        'lvMenuImageList
        '
        Me.lvMenuImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.lvMenuImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.lvMenuImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'SplitterAssistant
        '
        Me.SplitterAssistant.BackColor = System.Drawing.Color.White
        Me.SplitterAssistant.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitterAssistant.Location = New System.Drawing.Point(633, 0)
        Me.SplitterAssistant.Name = "SplitterAssistant"
        Me.SplitterAssistant.Size = New System.Drawing.Size(3, 280)
        Me.SplitterAssistant.TabIndex = 12
        Me.SplitterAssistant.TabStop = False
        '
        'SplitterMenu
        '
        Me.SplitterMenu.BackColor = System.Drawing.Color.White
        Me.SplitterMenu.Location = New System.Drawing.Point(188, 0)
        Me.SplitterMenu.Name = "SplitterMenu"
        Me.SplitterMenu.Size = New System.Drawing.Size(3, 280)
        Me.SplitterMenu.TabIndex = 11
        Me.SplitterMenu.TabStop = False
        Me.SplitterMenu.Visible = False
        '
        'AssistantCtrl
        '
        Me.AssistantCtrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.AssistantCtrl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.AssistantCtrl.Dock = System.Windows.Forms.DockStyle.Right
        Me.AssistantCtrl.List = False
        Me.AssistantCtrl.Location = New System.Drawing.Point(636, 0)
        Me.AssistantCtrl.Name = "AssistantCtrl"
        Me.AssistantCtrl.Size = New System.Drawing.Size(130, 280)
        Me.AssistantCtrl.TabIndex = 2
        Me.AssistantCtrl.Visible = False
        Me.AssistantCtrl.Voice = "ScanSoft Silvia_Dri40_16kHz"
        Me.AssistantCtrl.Volume = 100
        '
        'tvMenu
        '
        Me.tvMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvMenu.FullRowSelect = True
        Me.tvMenu.HotTracking = True
        Me.tvMenu.ImageIndex = 0
        Me.tvMenu.ImageList = Me.tvMenuImageList
        Me.tvMenu.Indent = 19
        Me.tvMenu.ItemHeight = 20
        Me.tvMenu.Location = New System.Drawing.Point(0, 0)
        Me.tvMenu.Name = "tvMenu"
        Me.tvMenu.SelectedImageIndex = 0
        Me.tvMenu.ShowLines = False
        Me.tvMenu.Size = New System.Drawing.Size(188, 280)
        Me.tvMenu.TabIndex = 10
        Me.tvMenu.Visible = False
        '
        'tvMenuImageList
        '
        Me.tvMenuImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.tvMenuImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.tvMenuImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'ssMain
        '
        Me.ssMain.BackColor = System.Drawing.Color.Black
        Me.ssMain.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.Form_Menu_Toolbar_Background
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblAction, Me.lblDate})
        Me.ssMain.Location = New System.Drawing.Point(0, 409)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(766, 22)
        Me.ssMain.SizingGrip = False
        Me.ssMain.TabIndex = 3
        Me.ssMain.Text = "StatusStrip1"
        '
        'lblAction
        '
        Me.lblAction.BackColor = System.Drawing.Color.Transparent
        Me.lblAction.ForeColor = System.Drawing.Color.White
        Me.lblAction.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.applications
        Me.lblAction.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAction.Margin = New System.Windows.Forms.Padding(2, 3, 0, 2)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(721, 17)
        Me.lblAction.Spring = True
        Me.lblAction.Text = "Pronto"
        Me.lblAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.ForeColor = System.Drawing.Color.White
        Me.lblDate.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.Calendar
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(28, 17)
        Me.lblDate.Text = "-"
        '
        'tsQuickBar
        '
        Me.tsQuickBar.BackColor = System.Drawing.Color.Black
        Me.tsQuickBar.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.Form_Menu_Toolbar_Background
        Me.tsQuickBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsQuickBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsQuickBar.Location = New System.Drawing.Point(0, 384)
        Me.tsQuickBar.Name = "tsQuickBar"
        Me.tsQuickBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsQuickBar.Size = New System.Drawing.Size(763, 25)
        Me.tsQuickBar.TabIndex = 4
        Me.tsQuickBar.Visible = False
        '
        'tmrDate
        '
        Me.tmrDate.Enabled = True
        Me.tmrDate.Interval = 1000
        '
        'frmMenuCompact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(766, 431)
        Me.Controls.Add(Me.pnlBotton)
        Me.Controls.Add(Me.tsQuickBar)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMenuCompact"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMenuCompact"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.pnlBotton.ResumeLayout(False)
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBotton As System.Windows.Forms.Panel
    Friend WithEvents lblDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrDate As System.Windows.Forms.Timer
    Public WithEvents ssMain As System.Windows.Forms.StatusStrip
    Public WithEvents btnHelp As System.Windows.Forms.ToolStripDropDownButton
    Public WithEvents lblAction As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tsQuickBar As System.Windows.Forms.ToolStrip
    Public WithEvents lvMenu As System.Windows.Forms.ListView
    Public WithEvents tsMain As System.Windows.Forms.ToolStrip
    Public WithEvents lvMenuImageList As System.Windows.Forms.ImageList
    Friend WithEvents btnInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents imgLogo As System.Windows.Forms.PictureBox
    Public WithEvents tvMenuImageList As System.Windows.Forms.ImageList
    Friend WithEvents AssistantCtrl As fenlaVio.Windows.Form.Assistant.Assistant
    Public WithEvents tvMenu As System.Windows.Forms.TreeView
    Public WithEvents SplitterMenu As System.Windows.Forms.Splitter
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnWebPLAN As System.Windows.Forms.LinkLabel
    Friend WithEvents SplitterAssistant As System.Windows.Forms.Splitter
    Friend WithEvents btnWindows As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnWindowCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWindowTile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWindowsMaximize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWindowsArrangeIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWindowClose As System.Windows.Forms.ToolStripMenuItem


End Class
End Namespace
