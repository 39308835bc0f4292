' Edits an Item in a dialog: the constructor copies its six parts into text boxes, and only the OK
' handler writes them back onto that same object.
Namespace AddressBox
Friend Class frmAddressBox

    Private m_Item As Item

    Public Sub New(ByRef item As Item)
        InitializeComponent()
        m_Item = item
        Me.txtName.Text = m_Item.Name
        Me.txtNumber.Text = m_Item.Number
        Me.txtCode.Text = m_Item.Code
        Me.txtCity.Text = m_Item.City
        Me.txtProvince.Text = m_Item.Province
        Me.txtCountry.Text = m_Item.Country
    End Sub

    ''' <summary>
    ''' Each assignment raises the item's Refresh event, so listeners get six notifications before
    ''' setting DialogResult closes the dialog.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        m_Item.Name = Me.txtName.Text
        m_Item.Number = Me.txtNumber.Text
        m_Item.Code = Me.txtCode.Text
        m_Item.City = Me.txtCity.Text
        m_Item.Province = Me.txtProvince.Text
        m_Item.Country = Me.txtCountry.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
End Namespace
