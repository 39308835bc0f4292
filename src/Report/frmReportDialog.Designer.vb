Namespace Report
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmReportDialog
        Inherits System.Windows.Forms.Form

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

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportDialog))
            Me.rptViewer = New Microsoft.Reporting.WinForms.ReportViewer()
            Me.btnPrint = New System.Windows.Forms.ToolStripButton()
            Me.SuspendLayout()
            '
            'rptViewer
            '
            Me.rptViewer.AutoScroll = True
            Me.rptViewer.Dock = System.Windows.Forms.DockStyle.Fill
            Me.rptViewer.LocalReport.EnableExternalImages = True
            Me.rptViewer.Location = New System.Drawing.Point(0, 0)
            Me.rptViewer.Name = "rptViewer"
            Me.rptViewer.ShowBackButton = False
            Me.rptViewer.ShowCredentialPrompts = False
            Me.rptViewer.ShowDocumentMapButton = False
            Me.rptViewer.ShowFindControls = False
            Me.rptViewer.ShowParameterPrompts = False
            Me.rptViewer.ShowPromptAreaButton = False
            Me.rptViewer.ShowRefreshButton = False
            Me.rptViewer.ShowStopButton = False
            Me.rptViewer.Size = New System.Drawing.Size(629, 501)
            Me.rptViewer.TabIndex = 0
            '
            'btnPrint
            '
            Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.btnPrint.Image = Global.fenlaVio.Windows.Form.My.Resources.Resources.Previous
            Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btnPrint.Name = "btnPrint"
            Me.btnPrint.Size = New System.Drawing.Size(66, 36)
            Me.btnPrint.Text = "Stampa"
            '
            'frmReportDialog
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(629, 501)
            Me.Controls.Add(Me.rptViewer)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "frmReportDialog"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents rptViewer As Microsoft.Reporting.WinForms.ReportViewer
        Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton

    End Class
End Namespace
