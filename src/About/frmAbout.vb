' An About dialog that fills its caption and labels from the assembly metadata when it loads. The
' license number is shown only when the form is built with a positive code. Escape disposes the
' form, OK closes it, and the two link labels pass their visible text to the URL and mail helpers.
Namespace About
Friend NotInheritable Class frmAbout
    Inherits System.Windows.Forms.Form

#Region "#### Membri classe ###############################################################################################"

    ''' <summary>
    ''' Set once by the constructor and read on Load; zero or a negative value leaves the license
    ''' number out of the description.
    ''' </summary>
    Friend m_code As Integer

#End Region

#Region "#### Funzioni della classe ########################################################################################"

    Public Sub New(ByVal code As Integer)
        MyBase.New()
        ' Chiamata richiesta da Progettazione Windows Form.
        Me.InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        Me.m_code = code
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                            Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape disposes the form directly, without going through Close as the OK button
            ' does.
            Me.Dispose()
        End If
    End Sub

#End Region

#Region "#### Eventi #####################################################################################################"

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Imposta il titolo della form.
        Dim ApplicationTitle As String
        ' When the assembly title attribute is empty, the caption uses the assembly name with any
        ' extension stripped.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Informazioni su {0}", ApplicationTitle)
        ' Inizializza i testi delle label.
        Me.lblProductName.Text = My.Application.Info.ProductName
        Me.lblVersion.Text = String.Format("Ver. {0}", My.Application.Info.Version.ToString)
        Me.lblCopyright.Text = My.Application.Info.Copyright

        ' Only a strictly positive code adds a blank line, the license heading and the serial
        ' number built from that code below the description.
        If Me.m_code > 0 Then
            Me.txtDescription.Text = _
                My.Application.Info.Description & vbCrLf & vbCrLf & _
                "Numero di licenza:" & vbCrLf & _
                fenlaVio.Security.License.SerialNumber(Me.m_code)
        Else
            Me.txtDescription.Text = _
                My.Application.Info.Description
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnWEB_LinkClicked(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                    Handles btnWEB.LinkClicked
        ' The label's displayed text is itself the address passed on, so editing the label text
        ' changes the target.
        Net.Url.Open(btnWEB.Text, True)
    End Sub

    Private Sub btnMail_LinkClicked(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                    Handles btnMail.LinkClicked
        ' As with the web link, the visible text is the mail address handed to the helper.
        Net.Mail.Send(btnMail.Text)
    End Sub

#End Region

End Class
End Namespace
