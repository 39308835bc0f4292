' Dialog that edits an Item. The constructor fills both title combos, then copies the item's
' current values into the controls. OK writes the controls back into that same item and closes
' with an OK result. Only btnOK_Click writes to the item, so closing the dialog any other way
' leaves it untouched.
Namespace NameBox
Friend Class frmNameBox
    Private m_Item As Item

#Region "Const"
    Public Sub New(ByRef item As Item)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        cmbTitle_Fill()
        ' Both combos are filled before the item's values are applied, so the stored titles can be
        ' looked up among their items.
        cmbTitleStrange_Fill()

        ' The item is kept as a reference, so the edits made on OK land in the caller's object.
        m_Item = item
        ControlUtility.ComboBox.FindByText(cmbTitle, m_Item.Title)
        txtName.Text = m_Item.Name
        txtSecondName.Text = m_Item.SecondName
        txtLastName.Text = m_Item.LastName
        ControlUtility.ComboBox.FindByText(cmbTitleStrange, m_Item.TitleStrange)
        txtFirm.Text = m_Item.Firm
    End Sub
#End Region



#Region "Function"
    Private Sub cmbTitle_Fill()
        ' If loading fails, the error is shown and the combo stays unbound, so OK keeps the stored
        ' title.
        Dim objNameBoxData As fenlaVio.Common.Controls.NameBox.NameBoxData.TitleDataTable
        Try
            objNameBoxData = fenlaVio.Common.Controls.NameBox.Utility.GetTitle

            fenlaVio.Common.DataTable.Utility.InsertRowEmpty(objNameBoxData, objNameBoxData.TitleColumn.Caption, objNameBoxData.TitleColumn.Caption)

            cmbTitle.DisplayMember = objNameBoxData.TitleColumn.Caption
            cmbTitle.ValueMember = objNameBoxData.TitleColumn.Caption
            ' DataSource is assigned last, after the display and value members. It therefore stays
            ' Nothing if any earlier step throws, and btnOK_Click relies on that.
            cmbTitle.DataSource = objNameBoxData
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors cmbTitle_Fill for the suffix-title table, with the same rule that the combo stays
    ''' unbound on failure.
    ''' </summary>
    Private Sub cmbTitleStrange_Fill()
        Dim objNameBoxData As fenlaVio.Common.Controls.NameBox.NameBoxData.TitleStrangeDataTable
        Try
            objNameBoxData = fenlaVio.Common.Controls.NameBox.Utility.GetTitleStrange

            fenlaVio.Common.DataTable.Utility.InsertRowEmpty(objNameBoxData, objNameBoxData.TitleStrangeColumn.Caption, objNameBoxData.TitleStrangeColumn.Caption)

            cmbTitleStrange.DisplayMember = objNameBoxData.TitleStrangeColumn.Caption
            cmbTitleStrange.ValueMember = objNameBoxData.TitleStrangeColumn.Caption
            cmbTitleStrange.DataSource = objNameBoxData
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub
#End Region

#Region "Event"

    ''' <summary>
    ''' Up to six properties are set, so Refresh fires up to six times.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' SelectedValue is an Object converted to String. With no selection it stores Nothing,
        ' which Complete handles like an empty title.
        If cmbTitle.DataSource IsNot Nothing Then m_Item.Title = cmbTitle.SelectedValue
        m_Item.Name = txtName.Text
        m_Item.SecondName = txtSecondName.Text
        m_Item.LastName = txtLastName.Text
        If cmbTitleStrange.DataSource IsNot Nothing Then m_Item.TitleStrange = cmbTitleStrange.SelectedValue
        m_Item.Firm = txtFirm.Text
        ' Setting DialogResult closes the form when it was shown with ShowDialog and reports OK to
        ' the caller.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region


End Class
End Namespace
