Namespace Image
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImageEdit))
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.btnSaveAll = New System.Windows.Forms.ToolStripSplitButton
        Me.btnSave = New System.Windows.Forms.ToolStripMenuItem
        Me.btnSaveWithName = New System.Windows.Forms.ToolStripMenuItem
        Me.btnImageEditProgramPath = New System.Windows.Forms.ToolStripButton
        Me.btnProperties = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRotate = New System.Windows.Forms.ToolStripButton
        Me.btnFlipHorizontal = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFlipVertical = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmbImageZoom = New System.Windows.Forms.ToolStripComboBox
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.imgPhotoToEdit = New System.Windows.Forms.PictureBox
        Me.MainStatus = New System.Windows.Forms.StatusStrip
        Me.lblSize = New System.Windows.Forms.ToolStripStatusLabel
        Me.MainToolStrip.SuspendLayout()
        CType(Me.imgPhotoToEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSaveAll, Me.btnImageEditProgramPath, Me.btnProperties, Me.ToolStripSeparator1, Me.btnRotate, Me.btnFlipHorizontal, Me.ToolStripSeparator2, Me.btnFlipVertical, Me.ToolStripSeparator3, Me.cmbImageZoom})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Size = New System.Drawing.Size(673, 25)
        Me.MainToolStrip.TabIndex = 8
        Me.MainToolStrip.Text = "ToolStrip1"
        '
        'btnSaveAll
        '
        Me.btnSaveAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveAll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave, Me.btnSaveWithName})
        Me.btnSaveAll.Image = My.Resources.Resources.Save
        Me.btnSaveAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveAll.Name = "btnSaveAll"
        Me.btnSaveAll.Size = New System.Drawing.Size(32, 22)
        Me.btnSaveAll.Text = "Salva"
        '
        'btnSave
        '
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(158, 22)
        Me.btnSave.Text = "Salva"
        Me.btnSave.ToolTipText = "Salva"
        Me.btnSave.Visible = False
        '
        'btnSaveWithName
        '
        Me.btnSaveWithName.Name = "btnSaveWithName"
        Me.btnSaveWithName.Size = New System.Drawing.Size(158, 22)
        Me.btnSaveWithName.Text = "Salva con nome"
        Me.btnSaveWithName.ToolTipText = "Salva con nome"
        '
        'btnImageEditProgramPath
        '
        Me.btnImageEditProgramPath.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImageEditProgramPath.Image = My.Resources.Resources.AppWindow
        Me.btnImageEditProgramPath.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImageEditProgramPath.Name = "btnImageEditProgramPath"
        Me.btnImageEditProgramPath.Size = New System.Drawing.Size(23, 22)
        Me.btnImageEditProgramPath.Text = "Apri programma di foto ritocco"
        Me.btnImageEditProgramPath.Visible = False
        '
        'btnProperties
        '
        Me.btnProperties.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProperties.Image = My.Resources.Resources.Properties
        Me.btnProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Size = New System.Drawing.Size(23, 22)
        Me.btnProperties.Text = "Proprietà"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnRotate
        '
        Me.btnRotate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRotate.Image = My.Resources.Resources.Repeat
        Me.btnRotate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRotate.Name = "btnRotate"
        Me.btnRotate.Size = New System.Drawing.Size(23, 22)
        Me.btnRotate.Text = "Ruota"
        Me.btnRotate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnFlipHorizontal
        '
        Me.btnFlipHorizontal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFlipHorizontal.Image = My.Resources.Resources.FlipHorizontal
        Me.btnFlipHorizontal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFlipHorizontal.Name = "btnFlipHorizontal"
        Me.btnFlipHorizontal.Size = New System.Drawing.Size(23, 22)
        Me.btnFlipHorizontal.Text = "Rifletti in orizzontale"
        Me.btnFlipHorizontal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnFlipVertical
        '
        Me.btnFlipVertical.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFlipVertical.Image = My.Resources.Resources.FlipVertical
        Me.btnFlipVertical.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFlipVertical.Name = "btnFlipVertical"
        Me.btnFlipVertical.Size = New System.Drawing.Size(23, 22)
        Me.btnFlipVertical.Text = "Rifletti in verticale"
        Me.btnFlipVertical.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'cmbImageZoom
        '
        Me.cmbImageZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImageZoom.Items.AddRange(New Object() {"10 %", "20 %", "30 %", "40 %", "50 %", "60 %", "70 %", "80 %", "90 %", "100 %", "200 %", "Pagina"})
        Me.cmbImageZoom.Name = "cmbImageZoom"
        Me.cmbImageZoom.Size = New System.Drawing.Size(121, 25)
        '
        'imgPhotoToEdit
        '
        Me.imgPhotoToEdit.BackColor = System.Drawing.SystemColors.Control
        Me.imgPhotoToEdit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgPhotoToEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgPhotoToEdit.Location = New System.Drawing.Point(0, 25)
        Me.imgPhotoToEdit.Name = "imgPhotoToEdit"
        Me.imgPhotoToEdit.Size = New System.Drawing.Size(673, 426)
        Me.imgPhotoToEdit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgPhotoToEdit.TabIndex = 9
        Me.imgPhotoToEdit.TabStop = False
        '
        'MainStatus
        '
        Me.MainStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSize})
        Me.MainStatus.Location = New System.Drawing.Point(0, 451)
        Me.MainStatus.Name = "MainStatus"
        Me.MainStatus.Size = New System.Drawing.Size(673, 22)
        Me.MainStatus.TabIndex = 10
        Me.MainStatus.Text = "0x0"
        '
        'lblSize
        '
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(93, 17)
        Me.lblSize.Text = "Dimensione: 0x0"
        '
        'frmImageEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 473)
        Me.Controls.Add(Me.imgPhotoToEdit)
        Me.Controls.Add(Me.MainStatus)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmImageEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        CType(Me.imgPhotoToEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainStatus.ResumeLayout(False)
        Me.MainStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRotate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFlipHorizontal As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFlipVertical As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbImageZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents imgPhotoToEdit As System.Windows.Forms.PictureBox
    Friend WithEvents MainStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents lblSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnImageEditProgramPath As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveAll As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnSaveWithName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
