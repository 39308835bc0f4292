Namespace Assistant
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Assistant
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.ss = New System.Windows.Forms.StatusStrip()
        Me.lblItemCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.btnAssistantList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAssistantOption = New System.Windows.Forms.ToolStripButton()
        Me.lv = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnView = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlAssistant = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitterLog = New System.Windows.Forms.Splitter()
        Me.ss.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ss
        '
        Me.ss.AutoSize = False
        Me.ss.BackColor = System.Drawing.Color.White
        Me.ss.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ss.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblItemCount})
        Me.ss.Location = New System.Drawing.Point(0, 294)
        Me.ss.Name = "ss"
        Me.ss.Size = New System.Drawing.Size(264, 16)
        Me.ss.SizingGrip = False
        Me.ss.TabIndex = 6
        Me.ss.Text = "StatusStrip1"
        '
        'lblItemCount
        '
        Me.lblItemCount.BackColor = System.Drawing.Color.Transparent
        Me.lblItemCount.Name = "lblItemCount"
        Me.lblItemCount.Size = New System.Drawing.Size(54, 11)
        Me.lblItemCount.Text = "Notifiche: 0"
        '
        'ts
        '
        Me.ts.BackColor = System.Drawing.Color.Gainsboro
        Me.ts.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.header_menu
        Me.ts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAssistantList, Me.ToolStripSeparator1, Me.btnAssistantOption})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ts.Size = New System.Drawing.Size(264, 25)
        Me.ts.TabIndex = 5
        Me.ts.Text = "ToolStrip1"
        '
        'btnAssistantList
        '
        Me.btnAssistantList.Checked = True
        Me.btnAssistantList.CheckOnClick = True
        Me.btnAssistantList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnAssistantList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAssistantList.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.Control_ListBox
        Me.btnAssistantList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAssistantList.Name = "btnAssistantList"
        Me.btnAssistantList.Size = New System.Drawing.Size(23, 22)
        Me.btnAssistantList.Text = "Visiona elenco"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnAssistantOption
        '
        Me.btnAssistantOption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAssistantOption.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.play_options
        Me.btnAssistantOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAssistantOption.Name = "btnAssistantOption"
        Me.btnAssistantOption.Size = New System.Drawing.Size(23, 22)
        Me.btnAssistantOption.Text = "Opzioni"
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lv.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(0, 124)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.ShowItemToolTips = True
        Me.lv.Size = New System.Drawing.Size(264, 170)
        Me.lv.TabIndex = 7
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Ora"
        Me.ColumnHeader1.Width = 45
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Notifica"
        Me.ColumnHeader2.Width = 122
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnView, Me.btnClear})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 48)
        '
        'btnView
        '
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(148, 22)
        Me.btnView.Text = "Visiona"
        '
        'btnClear
        '
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(148, 22)
        Me.btnClear.Text = "Svuota elenco"
        '
        'pnlAssistant
        '
        Me.pnlAssistant.BackColor = System.Drawing.Color.Transparent
        Me.pnlAssistant.BackgroundImage = Global.fenlaVio.Windows.Form.My.Resources.Resources.Form_Menu_Background
        Me.pnlAssistant.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlAssistant.ContextMenuStrip = Me.ContextMenuStrip2
        Me.pnlAssistant.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAssistant.Location = New System.Drawing.Point(0, 25)
        Me.pnlAssistant.Name = "pnlAssistant"
        Me.pnlAssistant.Size = New System.Drawing.Size(264, 96)
        Me.pnlAssistant.TabIndex = 8
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHide})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(227, 26)
        '
        'btnHide
        '
        Me.btnHide.Name = "btnHide"
        Me.btnHide.Size = New System.Drawing.Size(226, 22)
        Me.btnHide.Text = "Nascondi l'assistente virtuale"
        '
        'SplitterLog
        '
        Me.SplitterLog.BackColor = System.Drawing.Color.White
        Me.SplitterLog.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterLog.Location = New System.Drawing.Point(0, 121)
        Me.SplitterLog.Name = "SplitterLog"
        Me.SplitterLog.Size = New System.Drawing.Size(264, 3)
        Me.SplitterLog.TabIndex = 9
        Me.SplitterLog.TabStop = False
        '
        'Assistant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.SplitterLog)
        Me.Controls.Add(Me.pnlAssistant)
        Me.Controls.Add(Me.ss)
        Me.Controls.Add(Me.ts)
        Me.DoubleBuffered = True
        Me.Name = "Assistant"
        Me.Size = New System.Drawing.Size(264, 310)
        Me.ss.ResumeLayout(False)
        Me.ss.PerformLayout()
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ss As System.Windows.Forms.StatusStrip
    Friend WithEvents lblItemCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAssistantOption As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAssistantList As System.Windows.Forms.ToolStripButton
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents pnlAssistant As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitterLog As System.Windows.Forms.Splitter

End Class
End Namespace
