Namespace Image
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageEditProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImageEditProperties))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtHeight = New fenlaVio.Windows.Form.MultiBox
        Me.txtWidth = New fenlaVio.Windows.Form.MultiBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancel = New fenlaVio.Windows.Form.Button
        Me.btnOK = New fenlaVio.Windows.Form.Button
        Me.chkSizeEgual = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkSizeEgual)
        Me.GroupBox1.Controls.Add(Me.txtHeight)
        Me.GroupBox1.Controls.Add(Me.txtWidth)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dimensione"
        '
        'txtHeight
        '
        Me.txtHeight.AutoSize = True
        Me.txtHeight.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtHeight.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtHeight.Caption = ""
        Me.txtHeight.ControlBackColor = System.Drawing.SystemColors.Window
        Me.txtHeight.ControlForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeight.DateFormat = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtHeight.Format = fenlaVio.Drawing.Format.Common.Value.Number
        Me.txtHeight.ListValueEmpty = "[Seleziona]"
        Me.txtHeight.Location = New System.Drawing.Point(82, 61)
        Me.txtHeight.Multiline = False
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.NumDigitAfterDecimal = 0
        Me.txtHeight.NumericFormat = fenlaVio.Drawing.Format.Common.Numeric.Integer
        Me.txtHeight.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtHeight.Size = New System.Drawing.Size(122, 20)
        Me.txtHeight.TabIndex = 3
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtHeight.Value = "0"
        '
        'txtWidth
        '
        Me.txtWidth.AutoSize = True
        Me.txtWidth.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtWidth.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtWidth.Caption = ""
        Me.txtWidth.ControlBackColor = System.Drawing.SystemColors.Window
        Me.txtWidth.ControlForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWidth.DateFormat = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtWidth.Format = fenlaVio.Drawing.Format.Common.Value.Number
        Me.txtWidth.ListValueEmpty = "[Seleziona]"
        Me.txtWidth.Location = New System.Drawing.Point(82, 27)
        Me.txtWidth.Multiline = False
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.NumDigitAfterDecimal = 0
        Me.txtWidth.NumericFormat = fenlaVio.Drawing.Format.Common.Numeric.Integer
        Me.txtWidth.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtWidth.Size = New System.Drawing.Size(122, 20)
        Me.txtWidth.TabIndex = 2
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtWidth.Value = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Altezza:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Larghezza:"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btnCancel.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(201, 146)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Annulla"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btnOK.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Image = My.Resources.Resources.OK
        Me.btnOK.Location = New System.Drawing.Point(120, 146)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkSizeEgual
        '
        Me.chkSizeEgual.AutoSize = True
        Me.chkSizeEgual.Checked = True
        Me.chkSizeEgual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSizeEgual.Location = New System.Drawing.Point(20, 96)
        Me.chkSizeEgual.Name = "chkSizeEgual"
        Me.chkSizeEgual.Size = New System.Drawing.Size(120, 17)
        Me.chkSizeEgual.TabIndex = 4
        Me.chkSizeEgual.Text = "Mantieni proporzioni"
        Me.chkSizeEgual.UseVisualStyleBackColor = True
        '
        'frmImageEditProperties
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(288, 181)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImageEditProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Proprietà"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As fenlaVio.Windows.Form.Button
    Friend WithEvents btnOK As fenlaVio.Windows.Form.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWidth As fenlaVio.Windows.Form.MultiBox
    Friend WithEvents txtHeight As fenlaVio.Windows.Form.MultiBox
    Friend WithEvents chkSizeEgual As System.Windows.Forms.CheckBox
End Class
End Namespace
