' Pairs a text box with a button that opens a folder browser, so a path can be typed or picked.
' Setting Text writes both the text box and the dialog's SelectedPath, so the browser opens at
' that folder; typing in the box does not update the dialog. A folder picked in the dialog is
' written back into the text box, which raises TextChanged. Render re-lays out both children on
' creation, resize, font change and each property set.
Imports system.windows.forms
Imports system.drawing

Public Class SearchDirectoryBox
    Inherits UserControl

#Region "Contenitore"
    Protected WithEvents m_TextBox As New TextBox
    Protected WithEvents m_Button As New Button
    Protected m_Tooltip As New ToolTip
    Protected m_FolderBrowserDialog As New FolderBrowserDialog

    Public Event TextChanged(ByVal value As String)
#End Region

#Region "Proprietà"
    ''' <summary>
    ''' Attaches FolderEditor as the design-time UITypeEditor used to edit Text.
    ''' </summary>
    <System.ComponentModel.Description("Folder")> _
    <System.ComponentModel.Editor(GetType(fenlaVio.ComponentModel.Editor.FolderEditor), _
          GetType(System.Drawing.Design.UITypeEditor))> _
    Public Overrides Property Text As String
        Set(value As String)
            m_TextBox.Text = value
            m_FolderBrowserDialog.SelectedPath = value
            Render()
        End Set
        Get
            Return m_TextBox.Text
        End Get
    End Property

    Public Property Description As String
        Set(value As String)
            m_FolderBrowserDialog.Description = value
            Render()
        End Set
        Get
            Return m_FolderBrowserDialog.Description
        End Get
    End Property

    Public Property RootFolder As System.Environment.SpecialFolder
        Set(value As System.Environment.SpecialFolder)
            m_FolderBrowserDialog.RootFolder = value
            Render()
        End Set
        Get
            Return m_FolderBrowserDialog.RootFolder
        End Get
    End Property

    Public Property CharacterCasing As System.Windows.Forms.CharacterCasing
        Get
            Return m_TextBox.CharacterCasing
        End Get
        Set(value As System.Windows.Forms.CharacterCasing)
            m_TextBox.CharacterCasing = value
        End Set
    End Property
#End Region

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Customize
        Me.Height = 24
        ' Multiline lets the text box take the height Render gives it rather than a font-driven
        ' single-line height.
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
        With m_FolderBrowserDialog
            ' Only an OK result changes the text; cancelling the dialog leaves the current path as
            ' it was.
            If (.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                m_TextBox.Text = .SelectedPath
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
        ' The box is inset 2 pixels top and bottom: a 24-high control gives a 20-high box at y 2.
        m_TextBox.Top = 2
        m_TextBox.Left = 0
        m_TextBox.Height = Me.Height - 4
        m_TextBox.Width = Me.Width - m_Button.Width

        Me.Controls.Add(m_Button)
        m_Button.Font = Me.Font
        m_Button.Top = 0
        ' The button is pinned to the right edge, and the text box width stops exactly where it
        ' starts.
        m_Button.Left = Me.Width - m_Button.Width
    End Sub
End Class
