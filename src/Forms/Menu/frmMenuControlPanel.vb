' Presents the menu tree and toolbar as a panel owned by another form and reports node activation
' to whoever subscribes. Pressing Enter on a selected node and double-clicking a node both raise
' the same public event, so subscribers need only one handler. Any toolbar click unchecks every
' plain toolbar button. The exit and close buttons swap images on hover and act on the owning
' form, which must be a frmMenuBar for close to work.
Namespace Forms.Menu
Friend Class frmMenuControlPanel

    Public Event tvMenu_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)

    Private Sub tvMenu_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvMenu.KeyDown
        If Not IsNothing(tvMenu.SelectedNode) Then
            If e.KeyCode = Keys.Enter Then
                ' Builds mouse-style arguments (left button, one click, at 0,0), so subscribers
                ' cannot tell a keyboard activation from a real double-click.
                RaiseEvent tvMenu_NodeMouseDoubleClick(Me.tvMenu, New System.Windows.Forms.TreeNodeMouseClickEventArgs(Me.tvMenu.SelectedNode, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
            End If
        End If
    End Sub

    Private Sub tvMenu_NodeMouseDoubleClick1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvMenu.NodeMouseDoubleClick
        ' Forwards the tree's own double-click unchanged, so it follows the same path as Enter.
        RaiseEvent tvMenu_NodeMouseDoubleClick(sender, e)
    End Sub
    Private Sub tsMenu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Me.Cursor = Cursors.WaitCursor

            For Each i As System.Windows.Forms.ToolStripItem In tsMenu.Items
                ' Compares exact type names, so separators and subclasses of ToolStripButton are
                ' skipped.
                If i.GetType.ToString = GetType(System.Windows.Forms.ToolStripButton).ToString Then
                    CType(i, System.Windows.Forms.ToolStripButton).Checked = False
                End If
            Next


        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        Finally
            ' Runs even after an error, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub btnMenuExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenuExit.MouseHover
        Me.btnMenuExit.Image = My.Resources.Resources.button_shutdown_focus
    End Sub

    Private Sub btnMenuExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenuExit.MouseLeave
        Me.btnMenuExit.Image = My.Resources.Resources.button_shutdown_nofocus
    End Sub

    Private Sub btnMenuClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenuClose.MouseHover
        Me.btnMenuClose.Image = My.Resources.Resources.button_close_focus
    End Sub

    Private Sub btnMenuClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenuClose.MouseLeave
        Me.btnMenuClose.Image = My.Resources.Resources.button_close_nofocus
    End Sub

    Private Sub btnMenuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenuExit.Click
        ' Closing the owner also closes this owned panel.
        Me.Owner.Close()
    End Sub

    Private Sub btnMenuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenuClose.Click
        ' The cast fails unless the owner is a frmMenuBar; the call passes Nothing as the sender.
        CType(Me.Owner, frmMenuBar).btnMenu_Click(Nothing, EventArgs.Empty)
    End Sub
End Class
End Namespace
