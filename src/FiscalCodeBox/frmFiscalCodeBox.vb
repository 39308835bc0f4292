' Lets a user edit the personal data held in an Item and then notifies listeners of the change.
' The dialog only reads the Item when it opens and writes every field back when OK is clicked.
' Item raises Refresh from each property setter and from Generate. fiscalcode rebuilds the code
' from the stored fields through Utility.GetCF on each call.
Imports fenlaVio.Common.Controls.FiscalCodeBox

Namespace FiscalCodeBox
Class frmFiscalCodeBox
    Private m_Item As Item

    Public Sub New(ByVal item As Item, ByVal DT As FiscalCodeBoxData.CityCodeDataTable)
        InitializeComponent()

        m_Item = item

        ' Fields are only read here, so opening the dialog raises no Refresh.
        txtLastname.Text = m_Item.Lastname
        txtName.Text = m_Item.Name
        cmbBorndate.Value = m_Item.BornDate

        ' If Sex is neither M nor F, neither button is checked, and clicking OK then saves F.
        rdbM.Checked = (m_Item.Sex = "M")
        rdbF.Checked = (m_Item.Sex = "F")

        cmbCityCode.ValueMember = DT.CodeColumn.Caption
        cmbCityCode.DisplayMember = DT.NameColumn.Caption
        ' The value and display members are set before DataSource, so the bound list uses them
        ' from the start.
        cmbCityCode.DataSource = DT

        ' Selecting by CityCode must come after DataSource is set, because the combo has no items
        ' before that.
        fenlaVio.Windows.ControlUtility.ComboBox.FindByValue(cmbCityCode, m_Item.CityCode)
    End Sub

    ''' <summary>
    ''' Each assignment goes through a setter, so one OK raises Refresh six times: once for each of
    ''' the five fields and once from Generate.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        m_Item.Name = txtName.Text
        m_Item.Lastname = txtLastname.Text
        m_Item.BornDate = cmbBorndate.Value

        If rdbM.Checked Then
            m_Item.Sex = "M"c
        Else
            m_Item.Sex = "F"c
        End If

        m_Item.CityCode = cmbCityCode.SelectedValue

        m_Item.Generate()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Holds the inputs a fiscal code is built from.
''' </summary>
Public Class Item
    Protected m_name As String
    Protected m_lastname As String
    Protected m_borndate As Date
    Protected m_citycode As String
    Protected m_sex As Char

    Public Event Refresh()

    ''' <summary>
    ''' These setters raise Refresh, but no handler can be attached yet, so defaults of today's date
    ''' and sex M are set silently.
    ''' </summary>
    Public Sub New()
        Me.Name = String.Empty
        Me.Lastname = String.Empty
        Me.BornDate = Today.Date
        Me.CityCode = String.Empty
        Me.Sex = "M"c
    End Sub

    ''' <summary>
    ''' Writes the fields directly, so no Refresh is raised.
    ''' </summary>
    Public Sub New(ByVal lastname As String, ByVal name As String, ByVal borndate As Date, ByVal sex As Char, ByVal citycode As String)
        m_lastname = lastname
        m_name = name
        m_borndate = borndate
        m_sex = sex
        m_citycode = citycode
    End Sub

    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal value As String)
            m_name = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Lastname() As String
        Get
            Return m_lastname
        End Get
        Set(ByVal value As String)
            m_lastname = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property BornDate() As Date
        Get
            Return m_borndate
        End Get
        Set(ByVal value As Date)
            m_borndate = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property CityCode() As String
        Get
            Return m_citycode
        End Get
        Set(ByVal value As String)
            m_citycode = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Sex() As Char
        Get
            Return m_sex
        End Get
        Set(ByVal value As Char)
            m_sex = value
            RaiseEvent Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Friend, so the dialog can notify listeners once all fields are written.
    ''' </summary>
    Friend Sub Generate()
        RaiseEvent Refresh()
    End Sub

    ''' <summary>
    ''' Nothing is cached; the code is recomputed from the current fields on every call.
    ''' </summary>
    Public Function fiscalcode() As String
        Return Utility.GetCF(m_lastname, m_name, m_borndate, m_sex, m_citycode)
    End Function
End Class
End Namespace
