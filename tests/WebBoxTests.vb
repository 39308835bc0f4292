Imports W = fenlaVio.Windows.Form

Public Class WebBoxTests

    <Fact>
    Public Sub UrlBoxChecksTheAddressOnLeavingAndOpensIt()
        ' TextChanged on these boxes passes the new value, and the list records every value
        ' raised.
        Dim box As New W.UrlBox With {.Width = 258}
        Dim raised As New List(Of String)
        AddHandler box.TextChanged, Sub(v) raised.Add(v)
        ' The inner text box and button are private fields reached through reflection.
        Dim inner = CType(Field(box, "m_TextBox"), Control), button = CType(Field(box, "m_Button"), Control)
        ' Clicking the button while the box is empty shows a message box, which Said answers with
        ' btn01.
        Assert.Equal("Inserire un indirizzo web.", Said("btn01", Sub() Raise(button, "OnClick")))

        box.Text = "www.example.com/pagina"
        Raise(inner, "OnValidated")
        Assert.Equal("http://www.example.com/pagina", box.Text)
        Assert.True(button.Enabled)
        ' One valid address raises TextChanged once, carrying the completed text.
        Assert.Equal({"http://www.example.com/pagina"}, raised)
        Assert.Equal("http://www.example.com/pagina", Opened(Sub() Raise(button, "OnClick")))

        ' An address that already uses https is left as it is.
        box.Text = "https://www.example.com"
        Raise(inner, "OnValidated")
        Assert.Equal("https://www.example.com", box.Text)
        box.Text = "localhost"
        Assert.Equal("Testo inserito non valido.", Said("btn01", Sub() Raise(inner, "OnValidated")))
        Assert.Equal("http://localhost", box.Text)
        Assert.False(button.Enabled)
        ' The count is 2 because the two valid addresses raised the event and "localhost" added
        ' none.
        Assert.Equal(2, raised.Count)
    End Sub

    <Fact>
    Public Sub EmailBoxChecksTheAddressOnLeavingAndWritesToIt()
        Dim box As New W.EmailBox With {.Width = 258}
        Dim raised As New List(Of String)
        AddHandler box.TextChanged, Sub(v) raised.Add(v)
        Dim inner = CType(Field(box, "m_TextBox"), Control), button = CType(Field(box, "m_Button"), Control)
        ' With the box empty, the button asks for an email address instead of opening anything.
        Assert.Equal("Inserire un indirizzo email.", Said("btn01", Sub() Raise(button, "OnClick")))

        box.Text = "mario.rossi@example.it"
        Raise(inner, "OnValidated")
        Assert.True(button.Enabled)
        Assert.Equal({"mario.rossi@example.it"}, raised)
        ' The button opens the address with a "mailto:" prefix.
        Assert.Equal("mailto:mario.rossi@example.it", Opened(Sub() Raise(button, "OnClick")))

        box.Text = "mario.rossi"
        ' An invalid address shows the message, disables the button and raises no event, so the
        ' count stays at 1.
        Assert.Equal("Testo inserito non valido.", Said("btn01", Sub() Raise(inner, "OnValidated")))
        Assert.False(button.Enabled)
        Assert.Equal(1, raised.Count)
    End Sub

    ''' <summary>
    ''' Answers the folder dialog's window. It records the path the dialog was opened with, sets the
    ''' chosen folder and presses OK, then returns the recorded path.
    ''' </summary>
    Private Shared Function ChooseFolder(dialog As FolderBrowserDialog, folder As String, show As Action) As String
        Dim preset As String = Nothing
        Answer("DialogForm", Sub(d)
                                 preset = dialog.SelectedPath
                                 dialog.SelectedPath = folder
                                 d.Controls.OfType(Of System.Windows.Forms.Button).First(Function(b) b.Text = "OK").PerformClick()
                             End Sub, show)
        Return preset
    End Function

    <Fact>
    Public Sub SearchDirectoryBoxPutsTheChosenFolderInText()
        Dim box As New W.SearchDirectoryBox With {.Text = "/tmp"}
        Dim raised As New List(Of String)
        AddHandler box.TextChanged, Sub(v) raised.Add(v)
        Dim dialog = CType(Field(box, "m_FolderBrowserDialog"), FolderBrowserDialog)
        Dim chosen = IO.Directory.GetCurrentDirectory()
        ' The recorded path equals the box's text "/tmp", so the box opens the dialog at its
        ' current text.
        Assert.Equal("/tmp", ChooseFolder(dialog, chosen, Sub() Raise(Field(box, "m_Button"), "OnClick")))
        Assert.Equal(chosen, box.Text)
        ' After OK, the text becomes the chosen folder and TextChanged is raised exactly once.
        Assert.Equal({chosen}, raised)
    End Sub

    <Fact>
    Public Sub SearchDirectoryBoxTextIsEditedWithTheFolderEditorInAPropertyGrid()
        Dim box As New W.SearchDirectoryBox With {.Text = "/tmp"}
        Dim prop = System.ComponentModel.TypeDescriptor.GetProperties(box)("Text")
        ' The Text property's UI editor must be FolderEditor, with a modal edit style.
        Dim editor = CType(prop.GetEditor(GetType(System.Drawing.Design.UITypeEditor)), System.Drawing.Design.UITypeEditor)
        Assert.IsType(Of fenlaVio.ComponentModel.Editor.FolderEditor)(editor)
        Assert.Equal(System.Drawing.Design.UITypeEditorEditStyle.Modal, editor.GetEditStyle())
        Dim result As Object = Nothing
        Answer("DialogForm", Sub(d)
                                 d.Controls.OfType(Of System.Windows.Forms.Button).First(Function(b) b.Text = "Cancel").PerformClick()
                             End Sub, Sub() result = editor.EditValue(Nothing, Nothing, "/tmp"))
        Assert.Equal("/tmp", result)
    End Sub

    <Fact>
    Public Sub GetCharacterCasingListsTheThreeCasings()
        Dim table = W.Forms.Common.GetCharacterCasing()
        ' The rows hold a display Name and a CharacterCasing Value in the order normal, upper,
        ' lower.
        Assert.Equal({"Normale", "Maiuscolo", "Minuscolo"}, table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))))
        Assert.Equal({CharacterCasing.Normal, CharacterCasing.Upper, CharacterCasing.Lower}, table.Rows.Cast(Of DataRow).Select(Function(r) CType(r("Value"), CharacterCasing)).ToArray())
    End Sub

    ''' <summary>
    ''' An MDI parent with a watched child at the left and an active one at the right: activation
    ''' is seen here among MDI children, since Xvfb runs no window manager.
    ''' </summary>
    Private Shared Function Watched() As System.Windows.Forms.Form
        ' The parent is fixed at the screen origin so children land at known spots. The watched
        ' child sits at x 0 and the active one at x 400. Front is activated last, so back starts
        ' inactive.
        Dim parent As New System.Windows.Forms.Form With {.IsMdiContainer = True, .Size = New Size(800, 600), .StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0)}
        Dim back As New System.Windows.Forms.Form With {.MdiParent = parent, .StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0), .Size = New Size(300, 300)}
        Dim front As New System.Windows.Forms.Form With {.MdiParent = parent, .StartPosition = FormStartPosition.Manual, .Location = New Point(400, 0), .Size = New Size(300, 300)}
        parent.Show() : back.Show() : front.Show() : front.Activate()
        Application.DoEvents()
        W.Forms.Common.ActiveOnMouseEnter(back)
        Return back
    End Function

    <Fact>
    Public Sub ActiveOnMouseEnterActivatesTheFormWhoseClientAreaIsUnderTheMouse()
        Dim back = Watched(), parent = back.MdiParent
        Try
            ' The two points are inside the front child and one pixel past the bottom-right corner
            ' of back's client area. Neither may activate back within 1.5 s.
            For Each outside In {parent.MdiChildren.Last().PointToScreen(New Point(100, 100)), back.PointToScreen(New Point(back.ClientSize.Width + 1, back.ClientSize.Height + 1))}
                Cursor.Position = outside
                Assert.False(WaitFor(Function() parent.ActiveMdiChild Is back, 1.5))
            Next
            ' The client-area origin of back lies inside it, so back must become the active MDI
            ' child. WaitFor keeps pumping messages while it polls.
            Cursor.Position = back.PointToScreen(New Point(0, 0))
            Assert.True(WaitFor(Function() parent.ActiveMdiChild Is back, 3))
        Finally
            parent.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ActiveOnMouseEnterLetsGoOfADisposedForm()
        Dim failures As New List(Of Exception)
        Dim record As Threading.ThreadExceptionEventHandler = Sub(s, e) failures.Add(e.Exception)
        AddHandler Application.ThreadException, record
        Try
            ' The parent and both children are disposed right after the watch starts. Any
            ' exception on the UI thread within 1.5 s is recorded, and none is allowed.
            Watched().MdiParent.Dispose()
            WaitFor(Function() failures.Count > 0, 1.5)
        Finally
            RemoveHandler Application.ThreadException, record
        End Try
        Assert.Empty(failures)
    End Sub

End Class
