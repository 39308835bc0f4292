' Lets the user pick a toolbar button: a click in ts stores the clicked item and sets
' DialogResult, which closes the form and lets ShowDialog return that button.
Imports System.Windows.Forms

Namespace MultiChooseDialog
Friend Class frmMultiChooseDialog
    Dim m_ItemSelected As ToolStripButton = New ToolStripButton
    Private Sub ts_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        m_ItemSelected = e.ClickedItem
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Public Shadows Function ShowDialog() As ToolStripButton
        ' Reset on each showing, so closing without a click returns a new blank button, not an
        ' earlier choice.
        m_ItemSelected = New ToolStripButton
        MyBase.ShowDialog()
        Return m_ItemSelected
    End Function
End Class
End Namespace
