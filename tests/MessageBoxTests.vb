Imports fenlaVio.Windows.Form.MessageBox

''' <summary>
''' Drives the message dialog through Dialog.Show and checks what its form shows before a button is
''' clicked. Each test passes Answer the dialog form's name, a routine that reads the form's
''' controls and clicks one button, and the call that opens the dialog; values captured inside the
''' routine are asserted after Show returns. Visible reports which of the three buttons are shown
''' and their captions.
''' </summary>
Public Class MessageBoxTests

    Private Shared Function Visible(f As Form) As String
        ' Joins the captions of the visible buttons among btn01, btn02 and btn03 in that order,
        ' e.g. "&Si|&No" for YesNo.
        Return String.Join("|", {"btn01", "btn02", "btn03"}.Where(Function(n) Find(Of Control)(f, n).Visible).Select(Function(n) Find(Of Control)(f, n).Text))
    End Function

    ''' <summary>
    ''' Each row gives the button set, visible captions, button to click, expected result and
    ''' focused caption; e.g. AbortRetryIgnore clicking btn03 returns Ignore, while focus starts on
    ''' "&amp;Termina".
    ''' </summary>
    <Theory>
    <InlineData(MessageBoxButtons.OK, "&OK", "btn01", DialogResult.OK, "&OK")>
    <InlineData(MessageBoxButtons.OKCancel, "&OK|&Annulla", "btn02", DialogResult.Cancel, "&Annulla")>
    <InlineData(MessageBoxButtons.YesNo, "&Si|&No", "btn01", DialogResult.Yes, "&No")>
    <InlineData(MessageBoxButtons.YesNoCancel, "&Si|&No|&Annulla", "btn02", DialogResult.No, "&Annulla")>
    <InlineData(MessageBoxButtons.RetryCancel, "&Riprova|&Annulla", "btn01", DialogResult.Retry, "&Annulla")>
    <InlineData(MessageBoxButtons.AbortRetryIgnore, "&Termina|&Riprova|&Ignora", "btn03", DialogResult.Ignore, "&Termina")>
    Public Sub EachButtonSetShowsItsButtonsAndReturnsTheOneClicked(buttons As MessageBoxButtons, shown As String, click As String, expected As DialogResult, focused As String)
        Dim seen As String = Nothing, title As String = Nothing, message As String = Nothing, info As Boolean = True, icon As Image = Nothing, active As String = Nothing
        Dim result = Answer("frmMessageBox",
            Sub(f)
                seen = Visible(f) : title = f.Text : message = Find(Of Label)(f, "lblMessage").Text : active = f.ActiveControl.Text
                info = Find(Of Control)(f, "btnInfo").Visible : icon = Find(Of PictureBox)(f, "imgIcon").Image
                Ui.Click(f, click)
            End Sub,
            Function() Dialog.Show("Testo", "Titolo", buttons, Dialog.Icon.Question))
        Assert.Equal(expected, result)
        Assert.Equal(shown, seen)
        Assert.Equal(focused, active)
        Assert.Equal("Titolo", title)
        Assert.Equal("Testo", message)
        ' With no details, the details toggle stays hidden, and the icon is 16 pixels wide.
        Assert.False(info)
        Assert.Equal(16, icon.Width)
    End Sub

    <Fact>
    Public Sub DetailsFillTheDetailsBoxWithTheTimestampLastAndShowTheToggle()
        Dim details As String = Nothing, toggled As String = Nothing, tall As Integer
        Answer("frmMessageBox",
            Sub(f)
                details = Find(Of Control)(f, "txtDetails").Text
                Ui.Click(f, "btnInfo")
                toggled = Find(Of Control)(f, "btnInfo").Text : tall = f.Height
                Ui.Click(f, "btn01")
            End Sub,
            Function() Dialog.Show("Testo", "Titolo", New List(Of String) From {"a", "b"}, MessageBoxButtons.OK, Dialog.Icon.Information))
        ' Only the date part of the stamp is compared, so the time appended after it cannot break
        ' the check.
        Dim stamp = "- " & Now.ToShortDateString() & " - "
        ' List details are joined with newlines and the stamp follows the last line.
        Assert.StartsWith("a" & vbNewLine & "b" & vbNewLine & stamp, details)
        Assert.Equal("&Nascondi informazioni", toggled)
        ' The toggle switches its caption to the hide text and grows the form to a height of 330.
        Assert.Equal(330, tall)

        Answer("frmMessageBox", Sub(f)
                                    details = Find(Of Control)(f, "txtDetails").Text
                                    Ui.Click(f, "btn01")
                                End Sub,
            Function() Dialog.Show("Testo", "Titolo", "dettagli ", MessageBoxButtons.OK, Dialog.Icon.Warning))
        ' String details get the stamp appended directly, hence the trailing space in "dettagli ".
        Assert.StartsWith("dettagli " & stamp, details)
    End Sub

    <Fact>
    Public Sub TheExceptionOverloadShowsMessageAndInnerMessage()
        Dim message As String = Nothing, details As String = Nothing, title As String = Nothing
        Dim ex As Exception
        ' Thrown and caught so the exception carries a target site, which the details list as this
        ' test's name.
        Try
            Throw New InvalidOperationException("esterno", New ArgumentException("interno"))
        Catch e As Exception
            ex = e
        End Try
        Answer("frmMessageBox",
            Sub(f)
                message = Find(Of Label)(f, "lblMessage").Text : title = f.Text
                details = Find(Of Control)(f, "txtDetails").Text
                Ui.Click(f, "btn01")
            End Sub,
            Function() Dialog.Show(ex))
        ' The message joins the outer and inner messages with ", ", under a fixed heading as
        ' title.
        Assert.Equal("esterno, interno", message)
        Assert.Equal("Si sono verificati i seguenti errori:", title)
        Assert.StartsWith("Messaggio:" & vbNewLine & "esterno", details)
        Assert.Contains("Target:" & vbNewLine & "TheExceptionOverloadShowsMessageAndInnerMessage", details)
        ' An exception with no inner one shows just its own message.
        Assert.Equal("mai lanciata", Said("btn01", Sub() Dialog.Show(New Exception("mai lanciata"))))
    End Sub

End Class
