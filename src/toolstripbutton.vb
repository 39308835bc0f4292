' Toolbar button fixed at 70 by 70 with its image above the text. The constructors chain to the
' parameterless one, then set Text and an extra Value string.
Imports System.Windows.Forms

Public Class ToolStripButton
    Inherits System.Windows.Forms.ToolStripButton

    Public Id As Integer
    Public Value As String = String.Empty

    Public Sub New(ByVal text As String)
        Me.New()
        Me.Text = text
    End Sub

    Public Sub New(ByVal text As String, ByVal value As String)
        Me.New(text)
        Me.Value = value
    End Sub

    Public Sub New()
        Me.AutoSize = False
        Me.TextImageRelation = TextImageRelation.ImageAboveText
        Me.ImageAlign = ContentAlignment.BottomCenter
        Me.Width = 70
        Me.Height = 70
    End Sub
End Class
