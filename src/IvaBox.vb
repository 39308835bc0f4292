' A composite user control that pairs a single-line text box with a check button on its right;
' Render lays both out to fill the control, and it runs on construction, resize, font change and
' Text assignment. When focus leaves the box, non-empty input goes through Utility.CheckPIVA: a
' failure shows a warning, and a pass raises TextChanged. An empty box also raises TextChanged and
' enables the button. Clicking the button reports through MessageBox.Dialog whether the current
' text passes the same check, or asks for input when the box is empty.
Imports fenlaVio.Common.Controls.IvaBox

Public Class IvaBox
    Inherits System.Windows.Forms.UserControl

#Region "WithEvents"

    Protected WithEvents m_TextBox As System.Windows.Forms.TextBox
    Protected WithEvents m_Button As System.Windows.Forms.Button

#End Region

#Region "Variables"

    Protected m_Tooltip As System.Windows.Forms.ToolTip

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised with the box contents only from m_TextBox_Validated, when the text is empty or passes
    ''' CheckPIVA; typing or setting Text does not raise it.
    ''' </summary>
    Public Event TextChanged(value As String)

#End Region

#Region "Properties"

#Region "Text"
    Public Overrides Property Text() As String
        Get
            Return m_TextBox.Text
        End Get
        Set(value As String)
            m_TextBox.Text = value
            ' Text assignment relays the layout but neither validates nor raises TextChanged.
            Render()
        End Set
    End Property
#End Region

#Region "CharacterCasing"
    Public Property CharacterCasing() As System.Windows.Forms.CharacterCasing
        Get
            Return m_TextBox.CharacterCasing
        End Get
        Set(value As System.Windows.Forms.CharacterCasing)
            m_TextBox.CharacterCasing = value
        End Set
    End Property
#End Region

#Region "MaxLenght"
    ''' <summary>
    ''' Passes straight through to the inner text box's MaxLength, so the limit applies to typed
    ''' input.
    ''' </summary>
    Public Property MaxLenght() As Integer
        Get
            Return m_TextBox.MaxLength
        End Get
        Set(value As Integer)
            m_TextBox.MaxLength = value
        End Set
    End Property
#End Region

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()

        ' The children must exist before InitializeComponent, because setting Size there raises
        ' Resize, whose handler calls Render, which dereferences both.
        m_TextBox = New System.Windows.Forms.TextBox
        m_Button = New System.Windows.Forms.Button
        m_Tooltip = New System.Windows.Forms.ToolTip

        InitializeComponent()

        ' This overrides the designer height of 29; the resulting Resize relays out while the
        ' button still has its default width.
        Me.Height = 24
        m_TextBox.Multiline = False

        ' Render subtracts this width, e.g. a 258-wide control gives a 232-wide text box at Left 0
        ' and the button at Left 232.
        m_Button.Width = 26
        m_Button.UseVisualStyleBackColor = True

        m_Tooltip.SetToolTip(m_Button, "Verifica...")

        m_Button.Image = My.Resources.Resources.IvaCheck

        ' This explicit pass is needed because the button's width and image changed after the last
        ' Resize-driven layout.
        Render()
    End Sub

#End Region

#Region "Methods"

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'IvaBox
        '
        Me.Name = "IvaBox"
        Me.Size = New System.Drawing.Size(258, 29)
        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Event Handler"

    Private Sub Control_FontChanged(sender As Object, e As System.EventArgs) Handles Me.FontChanged
        Render()
    End Sub

    Private Sub m_TextBox_Validated(sender As Object, e As System.EventArgs) Handles m_TextBox.Validated
        ' A failed check only warns: focus is not held and the text stays, but subscribers get no
        ' TextChanged, so they keep the last accepted value.
        If m_TextBox.Text <> String.Empty Then
            If Not Utility.CheckPIVA(m_TextBox.Text) Then
                MessageBox.Dialog.Show("Testo inserito non valido.", "Verifica...", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Warning)
            Else
                RaiseEvent TextChanged(m_TextBox.Text)
            End If
        Else
            ' Only this branch enables the button; nothing in this class disables it.
            m_Button.Enabled = True
            RaiseEvent TextChanged(m_TextBox.Text)
        End If
    End Sub

    Private Sub m_Button_Click(sender As Object, e As System.EventArgs) Handles m_Button.Click
        ' Only empty text is rejected here; whitespace still goes to CheckPIVA.
        If m_TextBox.Text.Length > 0 Then
            If Utility.CheckPIVA(m_TextBox.Text) Then
                MessageBox.Dialog.Show("Testo inserito corretto.", "Verifica...", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Information)
            Else
                MessageBox.Dialog.Show("Testo inserito non corretto.", "Verifica...", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Warning)
            End If
        Else
            MessageBox.Dialog.Show("Inserire una partita IVA.", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Errors)
        End If
    End Sub

    Private Sub Control_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Render()
    End Sub

#End Region

#Region "Custom methods"

    Public Sub Render()
        ' Each pass clears and re-adds the children, so they always end up as text box then
        ' button. With Height 24, the box sits at Top 2 and is 20 tall, while the button spans the
        ' full 24.
        Me.Controls.Clear()

        Me.Controls.Add(m_TextBox)
        m_TextBox.Font = Me.Font
        m_TextBox.Top = 2
        m_TextBox.Left = 0
        m_TextBox.Height = Me.Height - 4
        m_TextBox.Width = Me.Width - m_Button.Width

        Me.Controls.Add(m_Button)
        m_Button.Font = Me.Font
        m_Button.Top = 0
        m_Button.Left = Me.Width - m_Button.Width
        m_Button.Height = Me.Height

    End Sub

#End Region

End Class
