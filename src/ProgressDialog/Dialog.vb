' Wraps a progress form that shows a title, an icon chosen by operation type, and a bar advanced
' one step per item. The form is created once and is only hidden on Close, so Show can reuse it.
Namespace ProgressDialog

  Public Class Dialog

#Region " ENUMERATION "

    Public Enum ProgressDialogType
      Trash
      Delete
    End Enum

#End Region

#Region " CAMPI "

    Private m_pd As frmProgressDialog

#End Region

#Region " COSTRUTTORE "

    ''' <exclude />
    Public Sub New(ByVal title As String, ByVal count As Long, ByVal type As ProgressDialogType)

      m_pd = New frmProgressDialog()
      m_pd.Text = title
      ' CInt throws OverflowException if count exceeds the Integer range.
      m_pd.pb.Maximum = CInt(count)
      m_pd.pb.Minimum = 0
      m_pd.pb.Value = 0

      Select Case type
        Case ProgressDialogType.Trash
          m_pd.imgBox.Image = My.Resources.FILENUKE_00
        Case ProgressDialogType.Delete
          m_pd.imgBox.Image = My.Resources.FILEDEL_16
      End Select
    End Sub

#End Region

#Region " METODI "

    ''' <exclude />
    Public Sub Show(Optional ByVal restart As Boolean = True)
      If restart = True Then m_pd.pb.Value = 0

      m_pd.Show()
    End Sub

    Public Sub Close()
      m_pd.Hide()
    End Sub

    ''' <exclude />
    Public Sub SetNextItem(ByVal description As String)
      m_pd.lblCurrent.Text = description
      ' The bar stops at Maximum: with count 3, a fourth call only updates the label.
      If m_pd.pb.Value < m_pd.pb.Maximum Then
        m_pd.pb.Value += 1
      End If

      m_pd.Refresh()
    End Sub

#End Region

  End Class

End Namespace
