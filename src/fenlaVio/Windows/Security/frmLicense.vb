' A license activation dialog: on load it sets its caption, shows the stored code and the five
' strings from License.GetHddNumber. On OK it compares the typed text with License.SerialNumber
' for that code. A match confirms, sets DialogResult to OK and disposes the form; otherwise a
' retry message is shown and the box is cleared.
Imports fenlaVio.Windows.Form
Imports System.IO

Namespace Global.fenlaVio.Windows.Security
Friend Class frmLicense

    Friend m_code As Integer

    ''' <summary>
    ''' Empty means the Load handler builds the default caption; it must be set before the form
    ''' loads to take effect.
    ''' </summary>
    Public Title As String

    Public Sub New(ByVal code As Integer)

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        m_code = code

        Title = String.Empty

    End Sub

    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim t As String
        If Title = String.Empty Then
            ' The default caption uses the application title, or the assembly name without
            ' extension when the title is empty.
            If Form.My.Application.Info.Title <> "" Then
                t = Form.My.Application.Info.Title
            Else
                t = System.IO.Path.GetFileNameWithoutExtension(Form.My.Application.Info.AssemblyName)
            End If
            t = "Attivazione di " & t
        Else
            t = Title
        End If

        Me.Text = t

        lblCODE.Text = CStr(m_code)

        ' Indexes 0 to 4 are read, so the returned array must hold at least five elements.
        Dim serial() As String = fenlaVio.Security.License.GetHddNumber()

        lblSerialNew1.Text = serial(0)
        lblSerialNew2.Text = serial(1)
        lblSerialNew3.Text = serial(2)
        lblSerialNew4.Text = serial(3)
        lblSerialNew5.Text = serial(4)

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If txtLicense.Text <> "" Then
            ' An exact, case-sensitive string comparison against the serial derived from m_code.
            If txtLicense.Text = fenlaVio.Security.License.SerialNumber(m_code) Then

                fenlaVio.Windows.Form.MessageBox.Dialog.Show("Grazie per aver attivato il prodotto." & vbCrLf & vbCrLf & _
                                        "Si raccomanda di conservare il numero di licenza: " & txtLicense.Text & vbCrLf & _
                                        "in caso sia nuovamente richiesto.", "Attivazione effettuata con successo...", _
                                        MessageBoxButtons.OK, fenlaVio.Windows.Form.MessageBox.Dialog.Icon.Information)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Dispose()
            Else
                lblMessaggio.Text = "Il codice inserito non è corretto." & vbCrLf & "Riprovare!"
                txtLicense.Text = ""
                txtLicense.Focus()
            End If

        Else

            lblMessaggio.Text = "Inserire il codice di attivazione." & vbCrLf & "Riprovare!"
            txtLicense.Text = ""
            txtLicense.Focus()

        End If

    End Sub

End Class
End Namespace
