' Tree node carrying an extra public Value string beside its text.
Imports System.Windows.Forms

Public Class TreeNode
    Inherits System.Windows.Forms.TreeNode

    Public Value As String
End Class
