' Wraps a standard Windows Forms tab control in a user control and lays a close button and a
' page-list button over the right end of its tab strip. The close button removes the selected
' page. The list button opens a context menu with one entry per page, and picking an entry selects
' that page. Render places the buttons for top or bottom tabs and then calls Navigation, which
' shows or hides them and rebuilds the menu. Setters and page methods forward to the inner control
' and then call Render or Navigation.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class TabControl

#Region " User Control "

    Protected WithEvents m_TabControl As New System.Windows.Forms.TabControl

    Protected WithEvents m_btnClose As New Button
    Protected WithEvents m_btnNavigation As New Button

    Protected m_Tooltip As New ToolTip

    ''' <summary>
    ''' Navigation rebuilds this from the inner pages in their order, so an item's index equals its
    ''' page's index.
    ''' </summary>
    Protected WithEvents m_TabContextMenu As New ContextMenuStrip

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Properties
        m_TabControl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

        ' The inner control starts at the outer control's full size, and the four-side anchor
        ' keeps it filling the outer control as that is resized.
        m_TabControl.Size = Me.Size

        m_TabControl.Width = Me.Width
        m_TabControl.Height = Me.Height

        m_TabControl.Location = New Point(0, 0)

        ' One page exists from the start, so the Render call at the end of the constructor finds
        ' pages, places the buttons and fills the menu.
        m_TabControl.TabPages.Add(New TabPage("TabPage1"))

        ' Controls
        m_btnClose.ImageAlign = ContentAlignment.MiddleCenter
        m_btnClose.Margin = New Padding(0)
        m_btnClose.Size = New Size(19, 17)
        m_btnClose.FlatStyle = FlatStyle.Flat
        m_btnClose.FlatAppearance.BorderSize = 0
        m_btnClose.Image = My.Resources.close
        m_btnClose.TabStop = False
        m_btnNavigation.ImageAlign = ContentAlignment.MiddleCenter
        m_btnNavigation.Size = New Size(19, 17)
        m_btnNavigation.FlatStyle = FlatStyle.Flat
        m_btnNavigation.FlatAppearance.BorderSize = 0
        m_btnNavigation.Image = My.Resources.navigation
        m_btnNavigation.TabStop = False

        m_Tooltip.SetToolTip(m_btnClose, "Chiudi")
        m_Tooltip.SetToolTip(m_btnNavigation, "Pagine attive")

        ' ContextMenu
        m_TabContextMenu.ImageList = m_TabControl.ImageList

        ' Controls
        Me.Controls.Add(m_TabControl)
        Me.Controls.Add(m_btnClose)
        Me.Controls.Add(m_btnNavigation)

        ' Controls added later sit lower in the z-order, so without this the buttons, which
        ' overlap the tab strip, would be drawn beneath the inner control.
        m_btnClose.BringToFront()
        m_btnNavigation.BringToFront()

        ' Layout
        Render()
    End Sub

    Private Sub Control_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Render()
    End Sub

#End Region

#Region " Events "

#Region " TabControl "

    ''' <summary>
    ''' The handlers below re-raise the inner control's events with the inner control as sender, not
    ''' this control.
    ''' </summary>
    Public Shadows Event TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shadows Event SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region " btnClose "

    ''' <summary>
    ''' Navigation rebuilds the menu after the removal and hides both buttons once the last page is
    ''' gone.
    ''' </summary>
    Private Sub m_btnClose_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_btnClose.MouseClick
        If m_TabControl.TabCount > 0 Then
            If Not IsNothing(m_TabControl.SelectedTab) Then
                m_TabControl.TabPages.Remove(m_TabControl.SelectedTab)
                Navigation()
            End If
        End If
    End Sub

#End Region

#Region " btnNavigation "

    Private Sub m_btnNavigation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_btnNavigation.Click
        ' Rebuilds the page list, so it ticks the page selected now, and opens it directly below
        ' the navigation button.
        Navigation()
        m_TabContextMenu.Show(m_btnNavigation, 0, m_btnNavigation.Height)
        m_TabContextMenu.Focus()
    End Sub

#End Region

#Region " Hover "

    ''' <summary>
    ''' The navigation button overlaps the close button by one pixel, so bringing the hovered one to
    ''' the front keeps its whole border visible.
    ''' </summary>
    Private Sub m_btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnClose.MouseHover, m_btnNavigation.MouseHover
        sender.FlatAppearance.BorderSize = 1
        sender.BringToFront()
    End Sub

    Private Sub m_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnClose.MouseLeave, m_btnNavigation.MouseLeave
        sender.FlatAppearance.BorderSize = 0
    End Sub

#End Region

#Region " TabControl "

    Private Sub m_TabControl_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_TabControl.TabIndexChanged
        RaiseEvent TabIndexChanged(sender, e)
    End Sub

    Private Sub m_TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_TabControl.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(sender, e)
    End Sub

#End Region

#End Region

#Region " Properties "

#Region " Madando in riga "

    ''' <summary>
    ''' Each setter here passes the value on and calls Render, which, when there are pages,
    ''' re-places the buttons and rebuilds the menu; Left or Right alignment makes Navigation hide
    ''' both buttons.
    ''' </summary>
    Public Property Alignment() As TabAlignment
        Get
            Return m_TabControl.Alignment
        End Get
        Set(ByVal value As TabAlignment)
            m_TabControl.Alignment = value
            Render()
        End Set
    End Property

    Public Property Appearance() As TabAppearance
        Get
            Return m_TabControl.Appearance
        End Get
        Set(ByVal value As TabAppearance)
            m_TabControl.Appearance = value
            Render()
        End Set
    End Property

    Public Property DrawMode() As TabDrawMode
        Get
            Return m_TabControl.DrawMode
        End Get
        Set(ByVal value As TabDrawMode)
            m_TabControl.DrawMode = value
            Render()
        End Set
    End Property

    ''' <summary>
    ''' The menu shares the image list so that each item's ImageIndex, copied from its page, shows
    ''' the same image as the tab.
    ''' </summary>
    Public Property ImageList() As ImageList
        Get
            Return m_TabControl.ImageList
        End Get
        Set(ByVal value As ImageList)
            m_TabControl.ImageList = value
            m_TabContextMenu.ImageList = value
            Render()
        End Set
    End Property

    Public Property Multiline() As Boolean
        Get
            Return m_TabControl.Multiline
        End Get
        Set(ByVal value As Boolean)
            m_TabControl.Multiline = value
            Render()
        End Set
    End Property

    Public ReadOnly Property RowCount() As Integer
        Get
            Return m_TabControl.RowCount
        End Get
    End Property

    ''' <summary>
    ''' Selecting through this property refreshes the menu's check marks, but clicking a tab does
    ''' not, so the list button rebuilds the menu before showing it.
    ''' </summary>
    Public Property SelectedIndex() As Integer
        Get
            Return m_TabControl.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            m_TabControl.SelectedIndex = value
            Render()
        End Set
    End Property

    Public Property SelectedTab() As TabPage
        Get
            Return m_TabControl.SelectedTab
        End Get
        Set(ByVal value As TabPage)
            m_TabControl.SelectedTab = value
            Render()
        End Set
    End Property

    Public ReadOnly Property TabCount() As Integer
        Get
            Return m_TabControl.TabCount
        End Get
    End Property

    Default Public ReadOnly Property TabPages(ByVal index As Object) As TabPage
        Get
            Return m_TabControl.TabPages.Item(index)
        End Get
    End Property

#End Region

#End Region

#Region " Methods "

    ''' <summary>
    ''' Each page method calls Navigation but not Render, so the buttons keep the position set by
    ''' the last Render.
    ''' </summary>
    Public Sub TabPageAdd(ByVal value As TabPage)
        m_TabControl.TabPages.Add(value)
        Navigation()
    End Sub

    Public Sub TabPageClear()
        m_TabControl.TabPages.Clear()
        Navigation()
    End Sub

    Public Sub TabPageAddRange(ByVal pages As TabPage())
        m_TabControl.TabPages.AddRange(pages)
        Navigation()
    End Sub

    Public Sub TabPageInsert(ByVal index As Integer, ByVal tabPage As TabPage)
        m_TabControl.TabPages.Insert(index, tabPage)
        Navigation()
    End Sub

    Public Sub TabPageRemove(ByVal value As TabPage)
        m_TabControl.TabPages.Remove(value)
        Navigation()
    End Sub

    Public Sub TabPageRemoveAt(ByVal index As Integer)
        m_TabControl.TabPages.RemoveAt(index)
        Navigation()
    End Sub

#End Region

#Region " Private Methods "

#Region " TabContextMenu "

    Private Sub m_TabContextMenu_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles m_TabContextMenu.ItemClicked
        ' Because items follow TabPages order, clicking the third item selects page index 2, and
        ' Navigation moves the check mark there.
        m_TabControl.SelectedIndex = m_TabContextMenu.Items.IndexOf(e.ClickedItem)
        Navigation()
    End Sub

#End Region

    ''' <summary>
    ''' Render places buttons only for Top and Bottom, so with no pages or with Left or Right
    ''' alignment both are hidden and the menu is left as it was. Otherwise, for pages A, B and C
    ''' with B selected, three items are built and only B's is checked.
    ''' </summary>
    Private Sub Navigation()
        If m_TabControl.TabCount = 0 OrElse m_TabControl.Alignment >= TabAlignment.Left Then
            m_btnClose.Visible = False
            m_btnNavigation.Visible = False
        Else
            m_btnClose.Visible = True
            m_btnNavigation.Visible = True

            m_TabContextMenu.Items.Clear()
            Dim Item As ToolStripMenuItem

            For Each Page As TabPage In m_TabControl.TabPages
                Item = New ToolStripMenuItem
                Item.Text = Page.Text
                Item.ImageIndex = Page.ImageIndex
                Item.Checked = m_TabControl.SelectedIndex = m_TabControl.TabPages.IndexOf(Page)

                m_TabContextMenu.Items.Add(Item)
            Next
        End If
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' The close button sits 1 pixel in from the right edge, with the navigation button to its left
    ''' overlapping it by 1 pixel: at width 300 they start at x 280 and 262. Bottom tabs put them 2
    ''' pixels above the bottom edge, so y 181 at height 200.
    ''' </summary>
    Public Sub Render()
        If m_TabControl.TabCount > 0 Then
            Select Case m_TabControl.Alignment
                ' TOP
                Case TabAlignment.Top

                    m_btnClose.Location = New Point(Me.Width - m_btnClose.Width - 1, 3)
                    m_btnNavigation.Location = New Point(m_btnClose.Left - m_btnNavigation.Width + 1, 3)

                    ' BOTTOM
                Case TabAlignment.Bottom

                    m_btnClose.Location = New Point(Me.Width - m_btnClose.Width - 1, Me.Height - m_btnClose.Height - 2)
                    m_btnNavigation.Location = New Point(m_btnClose.Left - m_btnNavigation.Width + 1, Me.Height - m_btnNavigation.Height - 2)
            End Select

            Navigation()
        End If
    End Sub

#End Region

End Class
