Namespace ProgressDialog
  ''' <exclude />
  Friend Class frmProgressDialog

  End Class
End Namespace
