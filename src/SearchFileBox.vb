' Pairs a text box with a button that opens a file dialog, whose Filter is exposed as a property.
' A file chosen with OK is written into the text box, which raises TextChanged with the new path.
' Render lays out the box inset 2 pixels vertically and the 26-pixel button at the right edge, and
' it runs on creation, resize, font change and Text assignment.
Imports system.windows.forms
Imports system.drawing

Public Class SearchFileBox
    Inherits UserControl

#Region "Contenitore"
    Protected WithEvents m_TextBox As New TextBox
    Protected WithEvents m_Button As New Button
    Protected m_Tooltip As New ToolTip
    Protected m_OpenFileDialog As New OpenFileDialog

    Public Event TextChanged(ByVal value As String)
#End Region

#Region "Proprietà"
    Public Overrides Property Text As String
        Set(value As String)
            m_TextBox.Text = value
            Render()
        End Set
        Get
            Return m_TextBox.Text
        End Get
    End Property

    Public Property Filter As String
        Set(value As String)
            m_OpenFileDialog.Filter = value
        End Set
        Get
            Return m_OpenFileDialog.Filter
        End Get
    End Property
#End Region

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Customize
        Me.Height = 24
        ' Multiline lets Render set the box height freely instead of the font-driven single-line
        ' height.
        m_TextBox.Multiline = True

        m_Button.Width = 26
        m_Button.UseVisualStyleBackColor = True
        m_Tooltip.SetToolTip(m_Button, "Ricerca...")
        m_Button.Image = My.Resources.folder_find

        Render()
    End Sub

    Private Sub Control_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged
        Render()
    End Sub

    Private Sub m_Button_Click(sender As Object, e As EventArgs) Handles m_Button.Click
        With m_OpenFileDialog
            ' A cancelled dialog leaves the text unchanged.
            If (.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                m_TextBox.Text = .FileName
            End If
        End With
    End Sub

    Private Sub m_TextBox_TextChanged(sender As Object, e As EventArgs) Handles m_TextBox.TextChanged
        RaiseEvent TextChanged(m_TextBox.Text)
    End Sub

    Private Sub Control_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Render()
    End Sub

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
    End Sub
End Class
