Namespace SplashScreen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.lblCopyright = New System.Windows.Forms.Label()
		Me.lblApplicationTitle = New System.Windows.Forms.Label()
		Me.TimerCloser = New System.Windows.Forms.Timer(Me.components)
		Me.TimeFade = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		'
		'lblCopyright
		'
		Me.lblCopyright.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyright.ForeColor = System.Drawing.Color.Black
		Me.lblCopyright.Location = New System.Drawing.Point(15, 169)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(159, 15)
		Me.lblCopyright.TabIndex = 2
		Me.lblCopyright.Text = "Copyright"
		Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblApplicationTitle
		'
		Me.lblApplicationTitle.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.lblApplicationTitle.BackColor = System.Drawing.Color.Transparent
		Me.lblApplicationTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblApplicationTitle.ForeColor = System.Drawing.Color.Black
		Me.lblApplicationTitle.Location = New System.Drawing.Point(0, 78)
		Me.lblApplicationTitle.Name = "lblApplicationTitle"
		Me.lblApplicationTitle.Size = New System.Drawing.Size(188, 86)
		Me.lblApplicationTitle.TabIndex = 0
		Me.lblApplicationTitle.Text = "Titolo applicazione"
		Me.lblApplicationTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'TimerCloser
		'
		Me.TimerCloser.Interval = 1500
		'
		'TimeFade
		'
		Me.TimeFade.Interval = 40
		'
		'frmSplashScreen
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Navy
		Me.BackgroundImage = My.Resources.splashscreen
		Me.ClientSize = New System.Drawing.Size(400, 220)
		Me.ControlBox = false
		Me.Controls.Add(Me.lblCopyright)
		Me.Controls.Add(Me.lblApplicationTitle)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "frmSplashScreen"
		Me.Opacity = 0R
		Me.ShowIcon = false
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(false)

End Sub
	Friend WithEvents TimerCloser As System.Windows.Forms.Timer
	Friend WithEvents TimeFade As System.Windows.Forms.Timer
End Class
End Namespace
