Namespace Assistant
''' <summary>
''' Shows one notification of the assistant's log, its time and its whole text, read-only.
''' </summary>
Friend Class frmAssistantItemView

    Public Sub New(ByVal item As System.Windows.Forms.ListViewItem)
        InitializeComponent()
        lblTime.Text = item.Text
        txtText.Text = item.SubItems(1).Text
    End Sub

End Class
End Namespace
