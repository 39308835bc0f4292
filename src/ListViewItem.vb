''' <summary>
''' A list view item that also carries an integer Id and a string Value.
''' </summary>
Public Class ListViewItem
    Inherits System.Windows.Forms.ListViewItem
    Public Id As Integer
    Public Value As String
End Class
