' Lets the user pick a name from a bound user table and type a password; each button or link
' records its own outcome in a custom DialogResult, which the shadowing ShowDialog returns once
' the modal form closes. Only OK stores both the selected id and the password; the question link
' stores just the id, and Cancel and the server link store neither.
Imports fenlaVio.Windows.Form
Imports fenlaVio.Windows
Imports fenlaVio.Security

Namespace Global.fenlaVio.Windows.Security
Friend Class frmLogin

    Public Property DialogResult() As fenlaVio.Security.Login.DialogResult
        Get
            Return m_DialogResult
        End Get
        Set(ByVal value As fenlaVio.Security.Login.DialogResult)
            m_DialogResult = value
        End Set
    End Property
    Private m_DialogResult As fenlaVio.Security.Login.DialogResult

    Friend m_id As Long
    Friend m_password As String = String.Empty

#Region "Public Methods"

    ''' <summary>
    ''' Shadows hides the base ShowDialog so callers get the enum set by the handlers; if the window
    ''' closes without any handler running, the value keeps its default.
    ''' </summary>
    Public Shadows Function ShowDialog() As fenlaVio.Security.Login.DialogResult
        MyBase.ShowDialog()
        Return m_DialogResult
    End Function

#End Region ' Public Methods
#Region "Constructors"

    Public Sub New(ByVal dt As fenlaVio.Security.Data.Security_UserDataTable, ByVal lastIdUserLogin As Long)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cmbUsername.DisplayMember = dt.UsernameColumn.Caption
        ' Binding resolves these strings against the table's column names, so each caption must
        ' equal its column name.
        cmbUsername.ValueMember = dt.IDColumn.Caption
        cmbUsername.DataSource = dt

        lblVersion.Text = String.Format("Ver. {0}", Form.My.Application.Info.Version.ToString())

        ' Preselects the last logged-in user by matching its id, as a string, against the bound
        ' values.
        ControlUtility.ComboBox.FindByValue(cmbUsername, CStr(lastIdUserLogin))

    End Sub

#End Region ' Constructors
#Region "Events"

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtPassword.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        m_id = CLng(cmbUsername.SelectedValue)
        m_password = txtPassword.Text
        Me.DialogResult = fenlaVio.Security.Login.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = fenlaVio.Security.Login.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnQuestion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btnQuestion.LinkClicked
        m_id = CLng(cmbUsername.SelectedValue)
        Me.DialogResult = fenlaVio.Security.Login.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnServer_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btnServer.LinkClicked
        Me.DialogResult = fenlaVio.Security.Login.DialogResult.Server
        Me.Close()
    End Sub

    Private Sub cmbUsername_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUsername.SelectedIndexChanged
        txtPassword.Focus()
    End Sub

#End Region ' Form Events
End Class
End Namespace
