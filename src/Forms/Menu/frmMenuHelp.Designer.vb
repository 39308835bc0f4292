Namespace Forms.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuHelp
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuHelp))
        Me.pnlHelp = New System.Windows.Forms.Panel()
        Me.tsForms = New System.Windows.Forms.ToolStrip()
        Me.tsFormsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btntsFormsCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.btntsFormsTile = New System.Windows.Forms.ToolStripMenuItem()
        Me.btntsFormsMaximize = New System.Windows.Forms.ToolStripMenuItem()
        Me.btntsFormsArrangeIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.btntsFormsCloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsFormsToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btntsFormsHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsFormsToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btntsFormsAssistant = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitterAssistant = New System.Windows.Forms.Splitter()
        Me.Assistant = New fenlaVio.Windows.Form.Assistant.Assistant()
        Me.pnlHelp.SuspendLayout()
        Me.tsFormsContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHelp
        '
        Me.pnlHelp.BackColor = System.Drawing.SystemColors.Control
        Me.pnlHelp.BackgroundImage = My.Resources.Resources.header_menu
        Me.pnlHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlHelp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlHelp.Controls.Add(Me.tsForms)
        Me.pnlHelp.Controls.Add(Me.SplitterAssistant)
        Me.pnlHelp.Controls.Add(Me.Assistant)
        Me.pnlHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHelp.Location = New System.Drawing.Point(0, 0)
        Me.pnlHelp.Name = "pnlHelp"
        Me.pnlHelp.Size = New System.Drawing.Size(285, 397)
        Me.pnlHelp.TabIndex = 17
        '
        'tsForms
        '
        Me.tsForms.AutoSize = False
        Me.tsForms.BackColor = System.Drawing.Color.Transparent
        Me.tsForms.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsForms.ContextMenuStrip = Me.tsFormsContextMenuStrip
        Me.tsForms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsForms.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsForms.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tsForms.Location = New System.Drawing.Point(0, 0)
        Me.tsForms.Name = "tsForms"
        Me.tsForms.Padding = New System.Windows.Forms.Padding(3)
        Me.tsForms.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsForms.Size = New System.Drawing.Size(281, 43)
        Me.tsForms.Stretch = True
        Me.tsForms.TabIndex = 0
        '
        'tsFormsContextMenuStrip
        '
        Me.tsFormsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btntsFormsCascade, Me.btntsFormsTile, Me.btntsFormsMaximize, Me.btntsFormsArrangeIcon, Me.btntsFormsCloseAll, Me.tsFormsToolStripMenuItem1, Me.btntsFormsHide, Me.tsFormsToolStripMenuItem2, Me.btntsFormsAssistant})
        Me.tsFormsContextMenuStrip.Name = "tsFormsContextMenuStrip"
        Me.tsFormsContextMenuStrip.Size = New System.Drawing.Size(227, 170)
        '
        'btntsFormsCascade
        '
        Me.btntsFormsCascade.Name = "btntsFormsCascade"
        Me.btntsFormsCascade.Size = New System.Drawing.Size(226, 22)
        Me.btntsFormsCascade.Text = "Sovrapponi"
        '
        'btntsFormsTile
        '
        Me.btntsFormsTile.Name = "btntsFormsTile"
        Me.btntsFormsTile.Size = New System.Drawing.Size(226, 22)
        Me.btntsFormsTile.Text = "Affianca"
        '
        'btntsFormsMaximize
        '
        Me.btntsFormsMaximize.Name = "btntsFormsMaximize"
        Me.btntsFormsMaximize.Size = New System.Drawing.Size(226, 22)
        Me.btntsFormsMaximize.Text = "Massimizza"
        '
        'btntsFormsArrangeIcon
        '
        Me.btntsFormsArrangeIcon.Name = "btntsFormsArrangeIcon"
        Me.btntsFormsArrangeIcon.Size = New System.Drawing.Size(226, 22)
        Me.btntsFormsArrangeIcon.Text = "Riduci ad icona"
        '
        'btntsFormsCloseAll
        '
        Me.btntsFormsCloseAll.Name = "btntsFormsCloseAll"
        Me.btntsFormsCloseAll.Size = New System.Drawing.Size(226, 22)
        Me.btntsFormsCloseAll.Text = "Chiudi tutte"
        Me.btntsFormsCloseAll.Visible = False
        '
        'tsFormsToolStripMenuItem1
        '
        Me.tsFormsToolStripMenuItem1.Name = "tsFormsToolStripMenuItem1"
        Me.tsFormsToolStripMenuItem1.Size = New System.Drawing.Size(223, 6)
        '
        'btntsFormsHide
        '
        Me.btntsFormsHide.Image = My.Resources.Resources.windows
        Me.btntsFormsHide.Name = "btntsFormsHide"
        Me.btntsFormsHide.Size = New System.Drawing.Size(226, 22)
        Me.btntsFormsHide.Text = "Nascondi barra finestre"
        '
        'tsFormsToolStripMenuItem2
        '
        Me.tsFormsToolStripMenuItem2.Name = "tsFormsToolStripMenuItem2"
        Me.tsFormsToolStripMenuItem2.Size = New System.Drawing.Size(223, 6)
        '
        'btntsFormsAssistant
        '
        Me.btntsFormsAssistant.Image = My.Resources.Resources.help_16
        Me.btntsFormsAssistant.Name = "btntsFormsAssistant"
        Me.btntsFormsAssistant.Size = New System.Drawing.Size(226, 22)
        Me.btntsFormsAssistant.Text = "Visualizza l'assistente virtuale"
        '
        'SplitterAssistant
        '
        Me.SplitterAssistant.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitterAssistant.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterAssistant.Location = New System.Drawing.Point(0, 43)
        Me.SplitterAssistant.Name = "SplitterAssistant"
        Me.SplitterAssistant.Size = New System.Drawing.Size(281, 3)
        Me.SplitterAssistant.TabIndex = 2
        Me.SplitterAssistant.TabStop = False
        '
        'Assistant
        '
        Me.Assistant.BackgroundImage = CType(resources.GetObject("Assistant.BackgroundImage"), System.Drawing.Image)
        Me.Assistant.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Assistant.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Assistant.Location = New System.Drawing.Point(0, 46)
        Me.Assistant.Name = "Assistant"
        Me.Assistant.Size = New System.Drawing.Size(281, 347)
        Me.Assistant.TabIndex = 1
        Me.Assistant.Voice = "ScanSoft Silvia_Dri40_16kHz"
        Me.Assistant.Volume = 100
        '
        'frmMenuHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 397)
        Me.Controls.Add(Me.pnlHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenuHelp"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.pnlHelp.ResumeLayout(False)
        Me.tsFormsContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHelp As System.Windows.Forms.Panel
    Friend WithEvents tsForms As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitterAssistant As System.Windows.Forms.Splitter
    Friend WithEvents Assistant As fenlaVio.Windows.Form.Assistant.Assistant
    Friend WithEvents tsFormsContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btntsFormsCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btntsFormsTile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btntsFormsMaximize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btntsFormsArrangeIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btntsFormsCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsFormsToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btntsFormsHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsFormsToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btntsFormsAssistant As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
