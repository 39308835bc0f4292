Namespace ImageGallery
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageGalleryPreview
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImageListPhoto = New System.Windows.Forms.ImageList(Me.components)
        Me.lvPhotoImage = New System.Windows.Forms.ListView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnUpdateList = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.btnDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.btnRename = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblImagePath = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblImageSize = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.pb = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageListPhoto
        '
        Me.ImageListPhoto.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListPhoto.ImageSize = New System.Drawing.Size(48, 48)
        Me.ImageListPhoto.TransparentColor = System.Drawing.Color.Transparent
        '
        'lvPhotoImage
        '
        Me.lvPhotoImage.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvPhotoImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPhotoImage.LargeImageList = Me.ImageListPhoto
        Me.lvPhotoImage.Location = New System.Drawing.Point(0, 0)
        Me.lvPhotoImage.MultiSelect = False
        Me.lvPhotoImage.Name = "lvPhotoImage"
        Me.lvPhotoImage.Size = New System.Drawing.Size(578, 411)
        Me.lvPhotoImage.SmallImageList = Me.ImageListPhoto
        Me.lvPhotoImage.TabIndex = 1
        Me.lvPhotoImage.UseCompatibleStateImageBehavior = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnUpdateList, Me.ToolStripSeparator2, Me.btnPreview, Me.ToolStripSeparator1, Me.btnUpdate, Me.btnEdit, Me.btnDelete, Me.btnRename})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(162, 170)
        '
        'btnUpdateList
        '
        Me.btnUpdateList.Name = "btnUpdateList"
        Me.btnUpdateList.Size = New System.Drawing.Size(161, 22)
        Me.btnUpdateList.Text = "Aggiorna elenco"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(158, 6)
        '
        'btnPreview
        '
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(161, 22)
        Me.btnPreview.Text = "Anteprime"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(158, 6)
        '
        'btnEdit
        '
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(161, 22)
        Me.btnEdit.Text = "Modifica"
        '
        'btnDelete
        '
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(161, 22)
        Me.btnDelete.Text = "Elimina"
        '
        'btnRename
        '
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(161, 22)
        Me.btnRename.Text = "Rinomina"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblImagePath, Me.lblImageSize, Me.lblCount, Me.pb})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 411)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(578, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblImagePath
        '
        Me.lblImagePath.Name = "lblImagePath"
        Me.lblImagePath.Size = New System.Drawing.Size(436, 17)
        Me.lblImagePath.Spring = True
        Me.lblImagePath.Text = "c:\"
        Me.lblImagePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblImageSize
        '
        Me.lblImageSize.Name = "lblImageSize"
        Me.lblImageSize.Size = New System.Drawing.Size(12, 17)
        Me.lblImageSize.Text = "-"
        '
        'lblCount
        '
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(13, 17)
        Me.lblCount.Text = "0"
        '
        'pb
        '
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(100, 16)
        '
        'btnUpdate
        '
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(161, 22)
        Me.btnUpdate.Text = "Aggiorna"
        '
        'ImageGalleryPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lvPhotoImage)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "ImageGalleryPreview"
        Me.Size = New System.Drawing.Size(578, 433)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageListPhoto As System.Windows.Forms.ImageList
    Friend WithEvents lvPhotoImage As System.Windows.Forms.ListView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblImagePath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUpdateList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblImageSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
