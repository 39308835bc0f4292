' Wraps frmMultiChooseDialog to offer a set of choices as tall image-and-text buttons and return
' the one picked. The constructor sets the title and subtitle with tooltips, empties ts, and hides
' cancel when ForceChoose is set. Callers then add choices through the AddItem overloads, which
' all pass through the ListItem overload, and finally call Show, which selects the first button
' and opens the form modally.
Imports System.Web.UI.WebControls

Namespace MultiChooseDialog
    Public Class Dialog
        'http://msdn.microsoft.com/en-us/library/system.windows.forms.toolstripbutton.aspx
        Private m_frm As frmMultiChooseDialog
#Region "Costructors"
        Public Sub New(ByVal Title As String, ByVal SubTitle As String, Optional ByVal ForceChoose As Boolean = False)
            m_frm = New frmMultiChooseDialog
            m_frm.lblTitle.Text = Title
            m_frm.ToolTipMain.SetToolTip(m_frm.lblTitle, Title)
            m_frm.lblSubTitle.Text = SubTitle
            m_frm.ToolTipMain.SetToolTip(m_frm.lblSubTitle, SubTitle)
            m_frm.ts.Items.Clear()

            ' ForceChoose hides cancel so a choice must be made.
            m_frm.btnCancel.Visible = Not ForceChoose
        End Sub
#End Region

#Region "Methods"
        Public Sub AddItem(ByVal text As String, ByVal ToolTipText As String)
            AddItem(New ListItem(text, String.Empty), ToolTipText)
        End Sub

        Public Sub AddItem(ByVal text As String, ByVal value As String, ByVal ToolTipText As String)
            AddItem(New ListItem(text, value), ToolTipText)
        End Sub

        Public Sub AddItem(ByVal text As String, ByVal value As String, ByVal image As System.Drawing.Image, ByVal ToolTipText As String)
            AddItem(New ListItem(text, value), ToolTipText, image)
        End Sub

        Public Sub AddItem(ByVal text As String, ByVal value As String, ByVal enabled As Boolean, ByVal ToolTipText As String)
            AddItem(New ListItem(text, value, enabled), ToolTipText)
        End Sub

        Public Sub AddItem(ByVal text As String, ByVal value As String, ByVal image As System.Drawing.Image, ByVal enabled As Boolean, ByVal ToolTipText As String)
            AddItem(New ListItem(text, value, enabled), ToolTipText, image)
        End Sub

        ''' <summary>
        ''' An empty item value is replaced by the item count before adding, so unnamed items get
        ''' "0", "1" and so on. Errors are shown in a dialog instead of being thrown.
        ''' </summary>
        Public Sub AddItem(ByVal item As ListItem, Optional ByVal ToolTipText As String = "", Optional ByVal Image As System.Drawing.Image = Nothing)
            Dim item_ts As ToolStripButton

            Try
                item_ts = New ToolStripButton
                item_ts.Text = item.Text
                If item.Value = String.Empty Then
                    item_ts.Value = CStr(m_frm.ts.Items.Count)
                Else
                    item_ts.Value = item.Value
                End If
                item_ts.ToolTipText = ToolTipText
                item_ts.Enabled = item.Enabled
                If item.Selected Then item_ts.Select()

                item_ts.AutoSize = False
                ' Each button is 20 narrower than ts and 60 high, matching the 60 used in the
                ' height formula below.
                item_ts.Width = m_frm.ts.Width - 20
                item_ts.Height = 60
                item_ts.TextAlign = ContentAlignment.TopLeft
                item_ts.ImageAlign = ContentAlignment.TopLeft
                item_ts.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                item_ts.TextImageRelation = TextImageRelation.ImageBeforeText

                If IsNothing(Image) Then
                    item_ts.Image = My.Resources.arrow_forward_32
                Else
                    item_ts.Image = Image
                End If

                m_frm.ts.Items.Add(item_ts)
                ' Up to three items the height is left alone. With five items it becomes 5 * 60 +
                ' 24 = 324.
                If m_frm.ts.Items.Count > 3 Then m_frm.ts.Height = m_frm.ts.Items.Count * 60 + 24
            Catch ex As Exception
                'imposta l'errore
                MessageBox.Dialog.Show(ex)
            End Try
        End Sub

        Public Sub Clear()
            'Svuota la dei controlli.

            Try
                'svuota la toolbox
                m_frm.ts.Items.Clear()
            Catch ex As Exception
                'imposta l'errore generico 
                MessageBox.Dialog.Show(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Selects the first button so the keyboard starts there. The result comes from the form's
        ''' ShowDialog.
        ''' </summary>
        Public Function Show() As ToolStripButton
            With m_frm
                .ts.Focus()
                If .ts.Items.Count > 0 Then
                    .ts.Items(0).Select()
                End If
                .ts.Focus()
                Return .ShowDialog()
            End With
        End Function

#End Region

    End Class
End Namespace
