' A composite control pairs a single-line text box with a search button that opens frmNameBox to
' edit an Item, whose Complete string is shown as the text. Typing swaps in a new Item holding the
' typed text as Name, while accepting the dialog or the item's Refresh event writes Complete back
' into the box. Render rebuilds the layout on construction, resize, font change and each Text or
' Item assignment.
Imports System.Windows.Forms
Imports fenlaVio.Windows.Form.NameBox.Item

Namespace NameBox
Public Class NameBox
    Protected WithEvents m_TextBox As New TextBox
    Protected WithEvents m_Button As New Button
    Protected m_Tooltip As New ToolTip
    Protected WithEvents m_Item As New Item
    ''' <summary>
    ''' Raised only when the dialog is accepted; typing, or setting Text or Item, does not raise it.
    ''' </summary>
    Public Event TextChanged(ByVal value As String)
    Overrides Property Text As String
        Get
            Return m_TextBox.Text
        End Get
        Set(value As String)
            m_TextBox.Text = value
            Render()
        End Set
    End Property
    Property Item As Item
        Get
            Return m_Item
        End Get
        Set(value As Item)
            ' Since m_Item is WithEvents, this assignment moves the Refresh handler onto the new
            ' item.
            m_Item = value
            Me.m_TextBox.Text = m_Item.Complete
            Render()
        End Set
    End Property
    Property CharacterCasing As CharacterCasing
        Get
            Return m_TextBox.CharacterCasing
        End Get
        Set(value As CharacterCasing)
            m_TextBox.CharacterCasing = value
        End Set
    End Property
    Property MaxLenght As Integer
        Get
            Return m_TextBox.MaxLength
        End Get
        Set(value As Integer)
            m_TextBox.MaxLength = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Height = 24
        Me.m_TextBox.Multiline = False
        Me.m_Button.Width = 26
        Me.m_Button.UseVisualStyleBackColor = True
        Me.m_Tooltip.SetToolTip(Me.m_Button, "Modifica...")
        Me.m_Button.Image = My.Resources.search
        Render()
    End Sub

    Private Sub Control_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        Me.Render()
    End Sub

    Private Sub m_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_Button.Click
        With New frmNameBox(m_Item)
            .txtFirm.CharacterCasing = CharacterCasing
            .txtLastName.CharacterCasing = CharacterCasing
            .txtName.CharacterCasing = CharacterCasing
            .txtSecondName.CharacterCasing = CharacterCasing
            ' The control's casing goes to all four name fields before showing; after OK the text
            ' is re-read from m_Item.Complete.
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                m_TextBox.Text = Me.m_Item.Complete
                RaiseEvent TextChanged(m_TextBox.Text)
            End If
            ' A form shown with ShowDialog is hidden rather than disposed on close, so it is
            ' released here.
            .Dispose()
        End With
    End Sub

    Private Sub m_TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles m_TextBox.KeyUp
        ' A key release that changed the text replaces the item with a new one holding only the
        ' typed text as Name, so parts set through the dialog are dropped.
        If m_TextBox.Text = m_Item.Complete Then Exit Sub
        m_Item = New Item
        m_Item.Name = m_TextBox.Text
    End Sub

    Private Sub Control_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Render()
    End Sub

    Private Sub m_Item_Refresh() Handles m_Item.Refresh
        If Not m_TextBox.Text = m_Item.Complete Then m_TextBox.Text = m_Item.Complete
    End Sub
    ''' <summary>
    ''' Both children are cleared and re-added on each call. With the 26-wide button and a 200×24
    ''' control, the box sits at Top 2, is 20 high and 174 wide, and the button's Left is 174.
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
    End Sub

End Class
End Namespace
