' Pairs a text box with a mail button, laid out by Render whenever the text, font or size changes.
' When the text box is validated, a non-empty entry is checked against an address pattern. A match
' enables the button and raises TextChanged, while a mismatch disables the button and shows a
' warning. An empty box raises TextChanged and leaves the button as it was. Clicking the button
' passes the text to Send unless it is empty.
Imports System.Text.RegularExpressions
Imports fenlaVio.Windows.Form.MessageBox
Imports fenlaVio.Net.Mail

Public Class EmailBox

#Region "Declarations"

    ''' <summary>
    ''' Created once with the control; Render removes and re-adds these same instances rather than
    ''' creating new ones.
    ''' </summary>
    Protected WithEvents m_TextBox As New TextBox
    Protected WithEvents m_Button As New Button
    Protected m_Tooltip As New ToolTip
    ''' <summary>
    ''' Raised only from the Validated handler with the current text, not on each keystroke.
    ''' </summary>
    Public Event TextChanged(ByVal value As String)

#End Region


#Region "Properties"
    ' Accedi al TextBox 
    Public Overrides Property Text() As String
        Get
            Return m_TextBox.Text
        End Get
        Set(ByVal Value As String)
            m_TextBox.Text = Value
            Render()
        End Set
    End Property

    ' Imposta il maiuscolo o minuscolo
    Public Property CharacterCasing() As CharacterCasing
        Get
            Return m_TextBox.CharacterCasing
        End Get
        Set(ByVal value As CharacterCasing)
            m_TextBox.CharacterCasing = value
        End Set
    End Property

    ' Imposta il numero massimo di caratteri
    Public Property MaxLenght() As Integer
        Get
            Return m_TextBox.MaxLength
        End Get
        Set(ByVal value As Integer)
            m_TextBox.MaxLength = value
        End Set
    End Property

#End Region


#Region "Constractor"

    Sub New()
        MyBase.new()
        InitializeComponent()
        Me.Height = 24
        ' Multiline lets Render set the text box height freely; a single-line text box keeps a
        ' height derived from its font.
        m_TextBox.Multiline = True
        ' Render reads this width to size the text box, so it must be set before the Render call
        ' below.
        m_Button.Width = 26
        m_Button.UseVisualStyleBackColor = True
        m_Tooltip.SetToolTip(m_Button, "Manda una e-mail...")
        m_Button.Image = My.Resources.Mail
        Render()
    End Sub

#End Region


#Region "Eventi"

    Private Sub Control_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        Render()
    End Sub

    Private Sub m_TextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_TextBox.Validated
        If (m_TextBox.Text <> String.Empty) Then
            ' The pattern is anchored, so the whole text must have the shape of an address.
            Dim x As New Regex("^\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*$")
            Dim m As Match = x.Match(m_TextBox.Text)

            If m.Success Then
                m_Button.Enabled = True
                RaiseEvent TextChanged(Text)
            Else
                m_Button.Enabled = False
                Dialog.Show("Testo inserito non valido.", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Warning)
            End If
        Else
            ' An empty box is accepted without a warning, and the button's enabled state is left
            ' unchanged.
            RaiseEvent TextChanged(Text)
        End If
    End Sub

    Private Sub m_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_Button.Click
        If m_TextBox.Text = String.Empty Then
            Dialog.Show("Inserire un indirizzo email.", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Errors)
        Else
            Send(m_TextBox.Text)
        End If
    End Sub

    Private Sub Control_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        Render()
    End Sub

#End Region


#Region "Sub/Function"
    ' Render del Controllo
    Public Sub Render()
        ' Clearing and re-adding gives the same layout however many times Render runs, so it can
        ' be called on every resize or font change.
        Controls.Clear()

        Controls.Add(m_TextBox)
        m_TextBox.Font = MyBase.Font
        m_TextBox.Top = 2
        m_TextBox.Left = 0
        ' The text box is inset 2 pixels top and bottom, and the button takes the full height of
        ' the rightmost m_Button.Width pixels. For example, a 200-pixel control leaves 174 pixels
        ' for the text box beside the 26-pixel button.
        m_TextBox.Height = Height - 4
        m_TextBox.Width = Width - m_Button.Width

        Controls.Add(m_Button)
        m_Button.Font = MyBase.Font
        m_Button.Top = 0
        m_Button.Left = Width - m_Button.Width
        m_Button.Height = Height
    End Sub

#End Region
End Class
