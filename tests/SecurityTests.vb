Imports W = fenlaVio.Windows.Form
Imports fenlaVio.Security.Login

Public Class SecurityTests

    ''' <summary>
    ''' Two user rows with ids 1 and 2 are built fresh for each dialog.
    ''' </summary>
    Private Shared Function Users() As fenlaVio.Security.Data.Security_UserDataTable
        Dim table As New fenlaVio.Security.Data.Security_UserDataTable
        table.Rows.Add(1L, "mario")
        table.Rows.Add(2L, "anna")
        Return table
    End Function

    ''' <summary>
    ''' A LinkLabel has no PerformClick, so the click is raised on its first link directly.
    ''' </summary>
    Private Shared Sub ClickLink(f As Form, name As String)
        Dim link = Find(Of LinkLabel)(f, name)
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    ''' <summary>
    ''' The id and password start at 0 and "prima" and go ByRef into the login dialog. They are
    ''' copied out only after it closes, so the caller sees what the dialog wrote back.
    ''' </summary>
    Private Shared Function Login(act As Action(Of Form), ByRef id As Long, ByRef password As String) As DialogResult
        Dim chosenId As Long = 0, typed As String = "prima"
        Dim result = Answer("frmLogin", act, Function() fenlaVio.Windows.Security.Login.Show(chosenId, typed, Users(), 2, "Accesso"))
        id = chosenId : password = typed
        Return result
    End Function

    <Fact>
    Public Sub LoginReturnsTheChosenUserAndPasswordOnOk()
        Dim shown As String = Nothing, id As Long, password As String = Nothing
        ' Choosing the first row (id 1), typing a password and pressing OK returns OK with that id
        ' and password.
        Dim result = Login(Sub(f)
                               Dim users = Find(Of System.Windows.Forms.ComboBox)(f, "cmbUsername")
                               shown = f.Text & "|" & users.Text & "|" & users.Items.Count & "|" & Find(Of Control)(f, "lblVersion").Text
                               users.SelectedIndex = 0
                               Find(Of Control)(f, "txtPassword").Text = "segreta"
                               Ui.Click(f, "btnOK")
                           End Sub, id, password)
        ' The dialog caption comes from the caption argument, and the combo lists both rows.
        Assert.Equal("Accesso|anna|2|Ver. 1.0.0.0", shown)
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal(1L, id)
        Assert.Equal("segreta", password)
    End Sub

    <Fact>
    Public Sub LoginAnswersCancelAbortServerAndClosing()
        Dim id As Long, password As String = Nothing
        Assert.Equal(DialogResult.Cancel, Login(Sub(f) Ui.Click(f, "btnCancel"), id, password))
        ' The question link ends the dialog with Abort, and the id still reads back as 2.
        Assert.Equal(DialogResult.Abort, Login(Sub(f) ClickLink(f, "btnQuestion"), id, password))
        Assert.Equal(2L, id)
        Assert.Equal(DialogResult.Server, Login(Sub(f) ClickLink(f, "btnServer"), id, password))
        ' Closing the window without a button yields Cancel.
        Assert.Equal(DialogResult.Cancel, Login(Sub(f) f.Close(), id, password))
        ' Checks that the zero value of DialogResult can never be mistaken for OK.
        Assert.NotEqual(DialogResult.OK, CType(0, DialogResult))
    End Sub

    <Fact>
    Public Sub LicenseCheckRefusesWithoutAWindow()
        Dim license = fenlaVio.Security.License.SerialNumber(5)
        ' When asked not to show a window, the check returns False and must not leave an
        ' activation form open.
        Assert.False(fenlaVio.Windows.Security.License.Check(license, 5, "Prodotto", False))
        Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "frmLicense"))
    End Sub

    <Fact>
    Public Sub TheActivationWindowRefusesEveryCode()
        ' The license is passed in and must stay "vecchia" after the refusal.
        Dim license = "vecchia"
        Dim seen As New List(Of String)
        Dim result = Answer("frmLicense",
            Sub(f)
                Dim parts = fenlaVio.Security.License.GetHddNumber()
                seen.Add(f.Text & "|" & Find(Of Control)(f, "lblCODE").Text)
                ' The five serial labels must match the first five parts of GetHddNumber, which is
                ' recorded as "True".
                seen.Add(String.Join("|", {1, 2, 3, 4, 5}.Select(Function(i) Find(Of Control)(f, "lblSerialNew" & i).Text)) = String.Join("|", parts.Take(5)))
                Dim box = Find(Of Control)(f, "txtLicense"), message = Find(Of Control)(f, "lblMessaggio")
                ' OK with an empty box gives the prompt to enter a code. Each typed code below
                ' gets the wrong-code message, and the box is emptied, shown by the empty text
                ' after "|".
                Ui.Click(f, "btnOK")
                seen.Add(message.Text)
                For Each typed In {"1234-5678", fenlaVio.Security.License.SerialNumber(5)}
                    box.Text = typed
                    Ui.Click(f, "btnOK")
                    seen.Add(message.Text & "|" & box.Text)
                Next
                Ui.Click(f, "btnCancel")
            End Sub, Function() fenlaVio.Windows.Security.License.Check(license, 5, "Prodotto", True))
        Assert.False(result)
        Assert.Equal("vecchia", license)
        Dim wrong = "Il codice inserito non è corretto." & vbCrLf & "Riprovare!|"
        Assert.Equal({"Attivazione di: Prodotto|5", "True", "Inserire il codice di attivazione." & vbCrLf & "Riprovare!", wrong, wrong}, seen)
        ' GetHddNumber returns five parts, the same count the labels above rely on.
        Assert.Equal(5, fenlaVio.Security.License.GetHddNumber().Length)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyAndClosesOnEscapeAndOk()
        Dim seen As New List(Of String)
        Answer("frmAbout", Sub(f)
                               seen.Add(f.Text)
                               seen.Add(String.Join("|", {"lblProductName", "lblVersion", "lblCopyright"}.Select(Function(n) Find(Of Control)(f, n).Text)))
                               seen.Add(Find(Of Control)(f, "txtDescription").Text)
                               ' The Escape key must close the window, or the Answer guard would
                               ' time out.
                               Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                           End Sub, Sub() W.About.Dialog.Show(3))
        Assert.Equal("Informazioni su fenlaVio.Windows.Form", seen(0))
        Assert.Equal("fenlaVio.Windows.Form|Ver. 1.0.0.0|Copyright © fenlaVio", seen(1))
        ' With 3 the description continues with a license-number section. With 0, checked below,
        ' it is the product description alone.
        Assert.StartsWith("Controlli e finestre di dialogo per Windows Forms" & vbCrLf & vbCrLf & "Numero di licenza:" & vbCrLf, seen(2))

        Answer("frmAbout", Sub(f)
                               seen.Add(Find(Of Control)(f, "txtDescription").Text)
                               ' Opened puts a recording xdg-open script on PATH, so each link
                               ' click yields the address it asked to open.
                               seen.Add(Opened(Sub() ClickLink(f, "btnWEB")))
                               seen.Add(Opened(Sub() ClickLink(f, "btnMail")))
                               Ui.Click(f, "btnOK")
                           End Sub, Sub() W.About.Dialog.Show(0))
        Assert.Equal({"Controlli e finestre di dialogo per Windows Forms", "http://www.contoso.example", "mailto:staff@contoso.example"}, seen.Skip(3))
    End Sub

End Class
