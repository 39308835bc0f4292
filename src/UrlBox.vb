Imports System.Text.RegularExpressions
Imports fenlaVio.Net

Partial Public Class UrlBox

    ''' <summary>
    ''' Raised only from validation, not from the Text setter, and carries the text box's current
    ''' text.
    ''' </summary>
    Public Event TextChanged(ByVal value As String)

    Public Overrides Property Text() As String
        Get
            Return m_TextBox.Text
        End Get
        Set(ByVal value As String)
            m_TextBox.Text = value
            Me.Render()
        End Set
    End Property

    Public Property CharacterCasing() As System.Windows.Forms.CharacterCasing
        Get
            Return m_TextBox.CharacterCasing
        End Get
        Set(ByVal value As System.Windows.Forms.CharacterCasing)
            m_TextBox.CharacterCasing = value
        End Set
    End Property

    Public Property MaxLenght() As Integer
        Get
            Return m_TextBox.MaxLength
        End Get
        Set(ByVal value As Integer)
            m_TextBox.MaxLength = value
        End Set
    End Property

    Public Sub New()

        InitializeComponent()

        Me.Height = 24
        ' Multiline lets the text box take whatever height Render assigns instead of sizing itself
        ' to its font.
        m_TextBox.Multiline = True

        m_Button.Width = 26
        m_Button.UseVisualStyleBackColor = True

        m_Tooltip.SetToolTip(m_Button, "Visiona...")
        m_Button.Image = My.Resources.network

        Me.Render()

    End Sub

    Private Sub Control_FontChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        Me.Render()
    End Sub

    Private Sub m_TextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_TextBox.Validated
        If m_TextBox.Text <> String.Empty Then

            If UCase(Strings.Left(m_TextBox.Text, 7)) <> "HTTP://" AndAlso UCase(Strings.Left(m_TextBox.Text, 8)) <> "HTTPS://" Then
                m_TextBox.Text = "http://" & m_TextBox.Text
            End If

            Dim expression As New Regex("http(s)?://([\w-]+\.)+[\w-]+(/[\w- ./?%&=]*)?")
            Dim result As Match = expression.Match(m_TextBox.Text.ToLower)

            If result.Success Then
                m_Button.Enabled = True
                RaiseEvent TextChanged(Me.Text)
            Else
                m_Button.Enabled = False
                MessageBox.Dialog.Show("Testo inserito non valido.", "Si sono verificati i seguenti errori:", System.Windows.Forms.MessageBoxButtons.OK, MessageBox.Dialog.Icon.Errors)
            End If
        Else
            ' Cleared text skips the check but still notifies listeners.
            RaiseEvent TextChanged(Me.Text)
        End If
    End Sub

    Private Sub m_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_Button.Click
        If m_TextBox.Text = String.Empty Then
            MessageBox.Dialog.Show("Inserire un indirizzo web.", "Si sono verificati i seguenti errori:", System.Windows.Forms.MessageBoxButtons.OK, MessageBox.Dialog.Icon.Errors)
        Else
            Url.Open(m_TextBox.Text, True)
        End If
    End Sub

    Private Sub Control_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Render()
    End Sub

    ''' <summary>
    ''' Clears and re-adds both children, so repeated calls leave just these two controls. With
    ''' Height 24 and Width 200, the text box sits at (0,2) sized 174 by 20, and the 26-wide button
    ''' spans x 174 to 200 at full height.
    ''' </summary>
    Public Sub Render()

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

End Class
