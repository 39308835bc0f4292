Namespace ProgressDialog
  <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
  Partial Class frmProgressDialog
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
      Me.pb = New System.Windows.Forms.ProgressBar
      Me.lblCurrent = New System.Windows.Forms.Label
      Me.imgBox = New System.Windows.Forms.PictureBox
      CType(Me.imgBox, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'pb
      '
      Me.pb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.pb.Location = New System.Drawing.Point(12, 96)
      Me.pb.Name = "pb"
      Me.pb.Size = New System.Drawing.Size(308, 23)
      Me.pb.TabIndex = 0
      '
      'lblCurrent
      '
      Me.lblCurrent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lblCurrent.Location = New System.Drawing.Point(12, 73)
      Me.lblCurrent.Name = "lblCurrent"
      Me.lblCurrent.Size = New System.Drawing.Size(308, 20)
      Me.lblCurrent.TabIndex = 1
      Me.lblCurrent.Text = "-"
      Me.lblCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'imgBox
      '
      Me.imgBox.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.FILENUKE_00
      Me.imgBox.Location = New System.Drawing.Point(15, 12)
      Me.imgBox.Name = "imgBox"
      Me.imgBox.Size = New System.Drawing.Size(304, 60)
      Me.imgBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.imgBox.TabIndex = 2
      Me.imgBox.TabStop = False
      '
      'frmProgressDialog
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(332, 131)
      Me.ControlBox = False
      Me.Controls.Add(Me.imgBox)
      Me.Controls.Add(Me.lblCurrent)
      Me.Controls.Add(Me.pb)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "frmProgressDialog"
      Me.ShowIcon = False
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "ProgressBox"
      CType(Me.imgBox, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

    End Sub
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents imgBox As System.Windows.Forms.PictureBox
  End Class
End Namespace
