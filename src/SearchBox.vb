' Provides a search field that switches between two layouts: with no results it shows a text box
' and a search button, and once a non-empty Collection is assigned it shows a progress label, a
' drop-down of the results and cancel, previous and next buttons. Render rebuilds the child
' controls from scratch and runs on property, size, font and padding changes, so the layout
' follows the current state. Navigation keeps a one-based index into the Collection that wraps at
' both ends. The buttons and the drop-down share that index, so each move raises NavigationChanged
' once. The Search event only reports the text, and results come back through Collection.
Imports system.windows.forms
Imports system.drawing

Public Class SearchBox
    Inherits UserControl

#Region "Contenitore"
    Protected WithEvents m_TextBox As New TextBox
    Protected WithEvents m_btnSearch As New Button
    Protected WithEvents m_btnPrevious As New Button
    Protected WithEvents m_btnNext As New Button
    Protected WithEvents m_btnCancel As New Button
    Protected WithEvents m_cmbItem As New ComboBox
    Protected m_lblProgress As New Label
    Protected WithEvents m_Collection As New Collection
    ''' <summary>
    ''' One-based position in m_Collection, matching Collection.Item; 0 means nothing is selected,
    ''' as after a reset or with an empty collection.
    ''' </summary>
    Protected m_CollectionIndex As Integer = 0
    Protected m_Tooltip As New ToolTip
    ''' <summary>
    ''' Extra width taken from the text box or drop-down. In search mode it leaves a gap before the
    ''' right-aligned search button; in results mode it leaves empty space after the next button.
    ''' </summary>
    Protected m_ButtonMargin As Integer = 0
    Protected m_DisplyMember As String = "Text"

    Public Event TextChanged(ByVal value As String)
    Public Event Search(ByVal find As String)
    Public Event NavigationChanged(ByVal element As Object, ByVal index As Integer)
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

    Public Property DisplyMember() As String
        Get
            Return m_DisplyMember
        End Get
        Set(value As String)
            ' An empty name falls back to "Text" so the drop-down always has a member to display.
            If (value = String.Empty) Then
                value = "Text"
            End If
            m_DisplyMember = value
            Render()
        End Set
    End Property

    Public Property ButtonMargin As Integer
        Set(value As Integer)
            m_ButtonMargin = value
            Render()
        End Set
        Get
            Return m_ButtonMargin
        End Get
    End Property

    Public ReadOnly Property CollectionIndex As Integer
        Get
            Return m_CollectionIndex
        End Get
    End Property

    Public Property Collection As Collection
        Set(value As Collection)
            m_Collection = value
            ' Resetting to 0 first lets the next-button handler move to item 1. That call runs
            ' before Render rebinds the drop-down, so the first result is reported through
            ' NavigationChanged straight away.
            m_CollectionIndex = 0
            If (m_Collection.Count > 0) Then
                m_btnNext_Click(m_btnNext, New System.EventArgs())
            End If
            Render()
        End Set
        Get
            Return m_Collection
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
        ' Multiline lets Render give the text box any height instead of the single-line height set
        ' by the font.
        m_TextBox.Multiline = True

        m_btnSearch.UseVisualStyleBackColor = True
        m_Tooltip.SetToolTip(m_btnSearch, "Ricerca...")
        m_btnSearch.Image = My.Resources.search

        m_btnPrevious.UseVisualStyleBackColor = True
        m_Tooltip.SetToolTip(m_btnPrevious, "Vai al precedente risultato...")
        m_btnPrevious.Image = My.Resources.Previous

        m_btnNext.UseVisualStyleBackColor = True
        m_Tooltip.SetToolTip(m_btnNext, "Vai al successivo risultato...")
        m_btnNext.Image = My.Resources._Next

        m_btnCancel.UseVisualStyleBackColor = True
        m_Tooltip.SetToolTip(m_btnCancel, "Annulla ricerca...")
        m_btnCancel.Image = My.Resources.Cancel

        'Properties
        m_lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        m_lblProgress.BorderColor = Color.FromArgb(255, 127, 157, 185)
        m_lblProgress.BorderStyle = BorderStyle.FixedSingle

        m_cmbItem.DropDownStyle = ComboBoxStyle.DropDownList

        Render()
    End Sub

    Private Sub Control_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged
        Render()
    End Sub

    Private Sub m_btnSearch_Click(sender As Object, e As EventArgs) Handles m_btnSearch.Click
        RaiseEvent Search(Me.Text)
    End Sub

    Private Sub m_btnPrevious_Click(sender As Object, e As EventArgs) Handles m_btnPrevious.Click
        If (m_Collection.Count > 0) Then
            ' Wraps backwards: with 3 items, index 1, or 0 when nothing is selected, becomes 3;
            ' otherwise it steps down by one.
            If (m_CollectionIndex <= 1) Then
                m_CollectionIndex = m_Collection.Count
            Else
                m_CollectionIndex = m_CollectionIndex - 1
            End If

            m_lblProgress.Text = m_CollectionIndex & "/" & m_Collection.Count
            If (m_cmbItem.Items.Count > 0) Then
                ' Selecting the drop-down item fires its SelectedIndexChanged handler, which finds
                ' the index already set and exits, so NavigationChanged is raised only on the next
                ' line.
                m_cmbItem.SelectedIndex = m_CollectionIndex - 1
            End If
            RaiseEvent NavigationChanged(m_Collection.Item(m_CollectionIndex), m_CollectionIndex)
        Else
            m_CollectionIndex = 0
        End If
    End Sub

    Private Sub m_btnNext_Click(sender As Object, e As EventArgs) Handles m_btnNext.Click
        If (m_Collection.Count > 0) Then
            ' Wraps forwards: with 3 items, index 3 becomes 1, and 0 becomes 1 through the else
            ' branch.
            If (m_CollectionIndex = m_Collection.Count) Then
                m_CollectionIndex = 1
            Else
                m_CollectionIndex = m_CollectionIndex + 1
            End If

            m_lblProgress.Text = m_CollectionIndex & "/" & m_Collection.Count
            If (m_cmbItem.Items.Count > 0) Then
                m_cmbItem.SelectedIndex = m_CollectionIndex - 1
            End If
            RaiseEvent NavigationChanged(m_Collection.Item(m_CollectionIndex), m_CollectionIndex)
        Else
            m_CollectionIndex = 0
        End If
    End Sub

    Private Sub m_btnCancel_Click(sender As Object, e As EventArgs) Handles m_btnCancel.Click
        ' Clearing the text also raises this control's TextChanged through the text box handler.
        m_TextBox.Text = String.Empty
        ' An empty collection makes Render switch back to the text box and search button; the
        ' caller's collection is left as it was.
        m_Collection = New Collection
        m_CollectionIndex = 0
        Render()
        m_TextBox.Focus()
    End Sub

    Private Sub m_cmbItem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles m_cmbItem.SelectedIndexChanged
        ' Converts the zero-based drop-down index back to the one-based collection index. An index
        ' already there was set by the buttons or the binding, which report it themselves.
        If m_CollectionIndex = m_cmbItem.SelectedIndex + 1 Then Exit Sub
        m_CollectionIndex = m_cmbItem.SelectedIndex + 1
        m_lblProgress.Text = m_CollectionIndex & "/" & m_Collection.Count
        RaiseEvent NavigationChanged(m_Collection.Item(m_CollectionIndex), m_CollectionIndex)
    End Sub

    Private Sub m_TextBox_TextChanged(sender As Object, e As EventArgs) Handles m_TextBox.TextChanged
        RaiseEvent TextChanged(m_TextBox.Text)
    End Sub

    Private Sub Control_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Render()
    End Sub

    Private Sub Control_PaddingChanged(sender As Object, e As EventArgs) Handles Me.PaddingChanged
        Render()
    End Sub

    Public Sub Render()
        ' Removing every child first means each layout adds only its own controls, so switching
        ' modes leaves nothing of the other one behind.
        Me.Controls.Clear()

        m_btnSearch.Width = 26
        m_btnPrevious.Width = 26
        m_btnNext.Width = 26
        m_btnCancel.Width = 26

        m_TextBox.Font = Me.Font
        m_lblProgress.Font = Me.Font
        m_cmbItem.Font = Me.Font

        m_TextBox.Top = Me.Padding.Top
        m_TextBox.Left = Me.Padding.Left
        m_TextBox.Height = Me.Height - Me.Padding.Top - Me.Padding.Bottom
        ' Example: Width 300 with no padding and margin 0 gives 300. Search mode then subtracts 26
        ' for a 274-wide box, and results mode subtracts 78, leaving 222.
        m_TextBox.Width = Me.Width - Me.Padding.Left - Me.Padding.Right - m_ButtonMargin
        ' In results mode the text box is not added, but its computed width still anchors the
        ' cancel button further down.
        If (m_Collection.Count > 0) Then
            m_TextBox.Width -= m_btnCancel.Width + m_btnPrevious.Width + m_btnNext.Width

            ' Centres the label using the drop-down's height. For example, a height of 24 and a
            ' 21-high combo give 12 - 10.5 = 1.5, which the Integer property rounds to 2.
            m_lblProgress.Top = Me.Height / 2 - m_cmbItem.Height / 2
            m_lblProgress.Height = m_cmbItem.Height
            m_lblProgress.Width = 50
            m_lblProgress.Text = m_CollectionIndex & "/" & m_Collection.Count
            Me.Controls.Add(m_lblProgress)

            m_cmbItem.Top = Me.Height / 2 - m_cmbItem.Height / 2
            m_cmbItem.Left = m_lblProgress.Left + m_lblProgress.Width + 1
            ' Continuing the example with the label at 0, the label's 50 pixels plus 1 put the
            ' drop-down at 51. Then 300 - 51 - 78 gives 171, so it ends at 222, where the cancel
            ' button begins.
            m_cmbItem.Width = Me.Width - m_cmbItem.Left - m_ButtonMargin - m_btnCancel.Width - m_btnPrevious.Width - m_btnNext.Width - Me.Padding.Right
            m_cmbItem.DisplayMember = m_DisplyMember
            m_cmbItem.DataSource = m_Collection
            Me.Controls.Add(m_cmbItem)
        Else
            m_TextBox.Width -= m_btnSearch.Width
            Me.Controls.Add(m_TextBox)
        End If

        m_btnSearch.Font = Me.Font
        m_btnSearch.Top = 0
        m_btnSearch.Height = Me.Height
        ' The search button spans the full control height and is right-aligned inside the right
        ' padding; it is added only when there are no results.
        m_btnSearch.Left = Me.Width - Me.Padding.Right - m_btnSearch.Width
        If (m_Collection.Count = 0) Then

            Me.Controls.Add(m_btnSearch)
        End If

        m_btnPrevious.Font = Me.Font
        m_btnPrevious.Top = 0
        m_btnPrevious.Height = Me.Height
        m_btnPrevious.Left = m_btnSearch.Left + m_btnSearch.Width

        m_btnNext.Font = Me.Font
        m_btnNext.Top = 0
        m_btnNext.Height = Me.Height

        m_btnCancel.Font = Me.Font
        m_btnCancel.Top = 0
        m_btnCancel.Height = Me.Height

        If (Me.m_Collection.Count > 0) Then
            ' The three buttons line up from the hidden text box's right edge. In the example,
            ' cancel sits at 222, previous at 248 and next at 274, ending at 300.
            m_btnCancel.Left = m_TextBox.Left + m_TextBox.Width
            m_btnPrevious.Left = m_btnCancel.Left + m_btnCancel.Width
            m_btnNext.Left = m_btnPrevious.Left + m_btnPrevious.Width

            Me.Controls.Add(m_btnCancel)
            Me.Controls.Add(m_btnPrevious)
            Me.Controls.Add(m_btnNext)
        End If
    End Sub
End Class
