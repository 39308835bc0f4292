Namespace PregressList

  Partial Class ProgressList
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
      Me.lblTitle = New System.Windows.Forms.Label
      Me.pnlBody = New System.Windows.Forms.Panel
      Me.SuspendLayout()
      '
      'lblTitle
      '
      Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
      Me.lblTitle.Location = New System.Drawing.Point(0, 0)
      Me.lblTitle.Name = "lblTitle"
      Me.lblTitle.Size = New System.Drawing.Size(228, 23)
      Me.lblTitle.TabIndex = 0
      Me.lblTitle.Text = "Esempio"
      Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'pnlBody
      '
      Me.pnlBody.AutoScroll = True
      Me.pnlBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.pnlBody.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlBody.Location = New System.Drawing.Point(0, 23)
      Me.pnlBody.Name = "pnlBody"
      Me.pnlBody.Size = New System.Drawing.Size(228, 149)
      Me.pnlBody.TabIndex = 1
      '
      'ProgressList
      '
      Me.Controls.Add(Me.pnlBody)
      Me.Controls.Add(Me.lblTitle)
      Me.Name = "ProgressList"
      Me.Size = New System.Drawing.Size(228, 172)
      Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlBody As System.Windows.Forms.Panel

  End Class

End Namespace
