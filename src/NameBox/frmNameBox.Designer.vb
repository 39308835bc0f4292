Namespace NameBox
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNameBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New fenlaVio.Windows.Form.TextBox
        Me.cmbTitle = New fenlaVio.Windows.Form.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLastName = New fenlaVio.Windows.Form.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSecondName = New fenlaVio.Windows.Form.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbTitleStrange = New fenlaVio.Windows.Form.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtFirm = New fenlaVio.Windows.Form.TextBox
        Me.btnCancel = New fenlaVio.Windows.Form.Button
        Me.btnOK = New fenlaVio.Windows.Form.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Titolo:"
        '
        'txtName
        '
        Me.txtName.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtName.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtName.ForeColorOnEmpty = System.Drawing.Color.Gainsboro
        Me.txtName.Location = New System.Drawing.Point(95, 39)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(223, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.TextOnEmpty = ""
        '
        'cmbTitle
        '
        Me.cmbTitle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTitle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTitle.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbTitle.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitle.FormattingEnabled = True
        Me.cmbTitle.Location = New System.Drawing.Point(95, 12)
        Me.cmbTitle.Name = "cmbTitle"
        Me.cmbTitle.Size = New System.Drawing.Size(80, 21)
        Me.cmbTitle.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(51, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nome:"
        '
        'txtLastName
        '
        Me.txtLastName.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtLastName.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtLastName.ForeColorOnEmpty = System.Drawing.Color.Gainsboro
        Me.txtLastName.Location = New System.Drawing.Point(95, 91)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(226, 20)
        Me.txtLastName.TabIndex = 3
        Me.txtLastName.TextOnEmpty = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Secondo nome:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Cognome:"
        '
        'txtSecondName
        '
        Me.txtSecondName.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtSecondName.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtSecondName.ForeColorOnEmpty = System.Drawing.Color.Gainsboro
        Me.txtSecondName.Location = New System.Drawing.Point(95, 65)
        Me.txtSecondName.MaxLength = 50
        Me.txtSecondName.Name = "txtSecondName"
        Me.txtSecondName.Size = New System.Drawing.Size(223, 20)
        Me.txtSecondName.TabIndex = 2
        Me.txtSecondName.TextOnEmpty = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Titolo straniero:"
        '
        'cmbTitleStrange
        '
        Me.cmbTitleStrange.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTitleStrange.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTitleStrange.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbTitleStrange.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbTitleStrange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitleStrange.FormattingEnabled = True
        Me.cmbTitleStrange.Location = New System.Drawing.Point(95, 117)
        Me.cmbTitleStrange.Name = "cmbTitleStrange"
        Me.cmbTitleStrange.Size = New System.Drawing.Size(80, 21)
        Me.cmbTitleStrange.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 147)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Società:"
        '
        'txtFirm
        '
        Me.txtFirm.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtFirm.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtFirm.ForeColorOnEmpty = System.Drawing.Color.Gainsboro
        Me.txtFirm.Location = New System.Drawing.Point(95, 144)
        Me.txtFirm.MaxLength = 50
        Me.txtFirm.Name = "txtFirm"
        Me.txtFirm.Size = New System.Drawing.Size(223, 20)
        Me.txtFirm.TabIndex = 5
        Me.txtFirm.TextOnEmpty = ""
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor_OnMouseHover = System.Drawing.SystemColors.Control
        Me.btnCancel.BackColor_OnMouseLeave = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(243, 177)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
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
        Me.btnOK.Location = New System.Drawing.Point(162, 177)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmNameBox
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(330, 212)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cmbTitle)
        Me.Controls.Add(Me.txtSecondName)
        Me.Controls.Add(Me.txtFirm)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.cmbTitleStrange)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLastName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNameBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica nome..."
        Me.TransparencyKey = System.Drawing.Color.Magenta
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As fenlaVio.Windows.Form.TextBox
    Friend WithEvents cmbTitle As fenlaVio.Windows.Form.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLastName As fenlaVio.Windows.Form.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSecondName As fenlaVio.Windows.Form.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbTitleStrange As fenlaVio.Windows.Form.ComboBox
    Friend WithEvents btnOK As fenlaVio.Windows.Form.Button
    Friend WithEvents btnCancel As fenlaVio.Windows.Form.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFirm As fenlaVio.Windows.Form.TextBox
End Class
End Namespace
