' A rich-text HTML editor control is built from a WebBrowser (wbBody) switched into edit mode and
' a toolstrip (ts) whose combos and buttons send editing commands to the document through
' ExecCommand. After most commands, and on click, focus and key events from the browser,
' RefreshToolBar reads the selection's formatting with queryCommandValue and queryCommandState and
' copies it into the toolbar controls. A nesting counter, raised by BeginUpdate and lowered by
' EndUpdate, marks when the code itself is setting those controls. Each toolbar handler checks
' Updating first, so these changes made by the code do not turn into new editing commands.
Namespace HTMLBox

Public Class HTMLBox

    ''' <summary>
    ''' Pairs a point size shown to the user with the HTML font size value passed to the FontSize
    ''' command; ToString makes the combo show the point number.
    ''' </summary>
    Private Class FontSize

        Private m_valueSize As Integer
        Private m_displaySize As Integer

        Sub New(ByVal display As Integer, ByVal value As Integer)
            m_displaySize = display
            m_valueSize = value
        End Sub

        ReadOnly Property Value() As Integer
            Get
                Return m_valueSize
            End Get
        End Property

        ReadOnly Property Display() As Integer
            Get
                Return m_displaySize
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return m_displaySize.ToString
        End Function

    End Class
   
    Public Overrides Property Text As String
        Set(value As String)
            ' Converts CRLF pairs to <br> so multi-line plain text keeps its breaks when rendered
            ' as HTML, e.g. "a" & vbCrLf & "b" becomes "a<br>b"; a lone LF is left unchanged.
            wbBody.DocumentText = Value.Replace(vbCrLf, "<br>")
        End Set
        Get
            ' Returns the browser's DocumentText rather than the string that was assigned, so
            ' reading back gives the <br> form.
            Return wbBody.DocumentText
        End Get
    End Property

    Public ReadOnly Property Images As String()
        Get

            Dim AlbumImages As New List(Of String)()
            Dim spath As String

            ' Collects the src of every image in document order and drops repeats with a linear
            ' Contains check, so each distinct source appears once at its first position.
            For Each el As HtmlElement In wbBody.Document.Images
                spath = el.GetAttribute("src")
                If Not (AlbumImages.Contains(spath)) Then
                    AlbumImages.Add(spath)
                End If
            Next
            Return AlbumImages.ToArray
        End Get
    End Property

    Public Property ToolBox As Boolean
        Set(value As Boolean)
            ' Shows or hides the whole formatting toolstrip.
            ts.Visible = value
        End Set
        Get
            Return ts.Visible
        End Get
    End Property

    ''' <summary>
    ''' Nesting depth of BeginUpdate calls; any nonzero value means the code is updating the
    ''' controls itself.
    ''' </summary>
    Private m_dataUpdate As Int16 = 0

    Sub New()

        MyBase.New()

        InitializeComponent()
        ' Must follow InitializeComponent, because it fills the designer-created combos and hooks
        ' events on wbBody.
        InitializeControls()

    End Sub

    Private Sub InitializeControls()

        'Caricavano le fonts installate nella combo
        BeginUpdate()
        For Each font As FontFamily In FontFamily.Families
            Me.cmbFontName.Items.Add(font.Name)
        Next
        'Caricava le size nella combo
        Dim lstFontSize As New List(Of FontSize)
        ' The item at index i holds value i+1. RefreshToolBar relies on this when it subtracts 1
        ' from the queried size, e.g. value 3 selects index 2, which shows 12.
        lstFontSize.Add(New FontSize(8, 1))
        lstFontSize.Add(New FontSize(10, 2))
        lstFontSize.Add(New FontSize(12, 3))
        lstFontSize.Add(New FontSize(14, 4))
        lstFontSize.Add(New FontSize(18, 5))
        lstFontSize.Add(New FontSize(24, 6))
        lstFontSize.Add(New FontSize(36, 7))
        Me.cmbFontSize.Items.AddRange(lstFontSize.ToArray)


        ' Loads an empty document before the Document events are hooked and the edit commands
        ' below are sent to wbBody.Document.
        Me.wbBody.DocumentText = String.Empty

        'Abilita la modifica del testo html nel webbrowser
        AddHandler wbBody.Document.Click, AddressOf wbBody_DocumentClick
        AddHandler wbBody.Document.Focusing, AddressOf wbBody_DocumentFocusing

        ' EditMode makes the page content editable by the user; LiveResize is sent the same way
        ' with no argument.
        wbBody.Document.ExecCommand("EditMode", False, Nothing)
        wbBody.Document.ExecCommand("LiveResize", False, Nothing)

        EndUpdate()

    End Sub

    Private Sub RefreshToolBar()

        BeginUpdate()
        ' If a query returns a value that the conversions reject, or the computed index is out of
        ' range, the exception is swallowed and the controls after it keep their old state.
        Try
            'aggiornamento gruppo dei font
            Dim domDoc = wbBody.Document.DomDocument
            Me.cmbFontName.Text = (domDoc.queryCommandValue("FontName").ToString)
            ' The HTML size value minus 1 gives the combo index, e.g. size 4 gives index 3, which
            ' shows 14.
            Me.cmbFontSize.SelectedIndex = (CInt(domDoc.queryCommandValue("FontSize"))) - 1
            Me.btnTextBold.Checked = CBool(domDoc.queryCommandState("Bold"))
            Me.btnTextItalic.Checked = CBool(domDoc.queryCommandState("Italic"))
            Me.btnTextUndeline.Checked = CBool(domDoc.queryCommandState("Underline"))

            Me.btnTextListNumber.Checked = CBool(domDoc.queryCommandState("InsertOrderedList"))
            Me.btnTextListBullet.Checked = CBool(domDoc.queryCommandState("InsertUnorderedList"))

            Me.btnTextAlignLeft.Checked = CBool(domDoc.queryCommandState("JustifyLeft"))
            Me.btnTextAlignCenter.Checked = CBool(domDoc.queryCommandState("JustifyCenter"))
            Me.btnTextAlignRight.Checked = CBool(domDoc.queryCommandState("JustifyRight"))
            ' The JustifyFull state drives the button named AlignNone.
            Me.btnTextAlignNone.Checked = CBool(domDoc.queryCommandState("JustifyFull"))

        Catch ex As Exception

        Finally
            ' Runs even after an exception; without it the counter would stay nonzero and every
            ' toolbar handler would ignore input.
            EndUpdate()
        End Try


    End Sub


    Private Function Updating() As Boolean
        ' True while any BeginUpdate still lacks its matching EndUpdate.
        Return (Not (Me.m_dataUpdate = 0))
    End Function

    Private Sub BeginUpdate()
        Me.m_dataUpdate = CShort(Me.m_dataUpdate + 1)
    End Sub

    Private Sub EndUpdate()
        Me.m_dataUpdate = CShort(Me.m_dataUpdate - 1)
    End Sub

    Private Sub cmbFontName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFontName.SelectedIndexChanged
        ' Skipped when RefreshToolBar sets the combo text, so showing the current font does not
        ' reapply it to the selection.
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("FontName", False, Me.cmbFontName.Text)
    End Sub


    Private Sub cmbFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFontSize.SelectedIndexChanged
        If Updating() Then Exit Sub

        Dim fDim As Integer
        ' With nothing selected, falls back to size value 1, the smallest entry.
        If (IsNothing(Me.cmbFontSize.SelectedItem)) Then
            fDim = 1
        Else
            fDim = (CType(Me.cmbFontSize.SelectedItem, FontSize)).Value
        End If

        ' Sends the HTML size value (1 to 7), not the point size shown in the combo.
        Me.wbBody.Document.ExecCommand("FontSize", False, fDim)
    End Sub

    Private Sub btnTextBold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextBold.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("Bold", False, Nothing)
        ' Refreshes straight away so the toggle buttons show the state after the command.
        RefreshToolBar()
    End Sub

    Private Sub btnTextItalic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextItalic.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("Italic", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextUndeline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextUndeline.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("Underline", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextForeColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextForeColor.Click
        If Updating() Then Exit Sub

        Dim fbd As New System.Windows.Forms.ColorDialog()

        'Sistema il colore corrente
        ' The query gives a number (0x00BBGGRR), a colour text, or nothing for a selection of
        ' several colours, which leaves the dialog's colour as it is.
        Dim current As Object = Me.wbBody.Document.DomDocument.queryCommandValue("ForeColor")
        If IsNumeric(current) Then
            ' FromWin32 reads the number in the BBGGRR order described above.
            fbd.Color = ColorTranslator.FromWin32(CInt(current))
        ElseIf current IsNot Nothing AndAlso Not IsDBNull(current) Then
            fbd.Color = ColorTranslator.FromHtml(current.ToString)
        End If

        If (fbd.ShowDialog() = DialogResult.OK) Then
            Dim rv As String = fbd.Color.Name

            If Not (fbd.Color.IsNamedColor) Then
                ' For unnamed colours Name is eight hex digits with alpha first, e.g. "ff1a2b3c";
                ' dropping two characters gives "#1a2b3c". Named colours such as "Red" are passed
                ' as they stand.
                rv = "#" & rv.Remove(0, 2)
            End If

            Me.wbBody.Document.ExecCommand("ForeColor", False, rv)

        End If

        ' Runs whether the dialog was accepted or cancelled.
        RefreshToolBar()
    End Sub

    Private Sub btnTextListNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextListNumber.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("InsertOrderedList", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextListBullet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextListBullet.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("InsertUnorderedList", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextDentOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextDentOut.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("Outdent", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextListIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextListIn.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("Indent", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextAlignLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextAlignLeft.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("JustifyLeft", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextAlignCenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextAlignCenter.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("JustifyCenter", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextAlignRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextAlignRight.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("JustifyRight", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextAlignNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextAlignNone.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("JustifyFull", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextWebLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextWebLine.Click
        If Updating() Then Exit Sub

        Me.wbBody.Document.ExecCommand("InsertHorizontalRule", False, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextWebLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextWebLink.Click
        If Updating() Then Exit Sub

        ' True lets the browser show its own prompt for the link address, so no value is passed.
        Me.wbBody.Document.ExecCommand("CreateLink", True, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub btnTextWebPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextWebPicture.Click
        If Updating() Then Exit Sub

        ' As with links, the browser's own dialog supplies the image source.
        Me.wbBody.Document.ExecCommand("InsertImage", True, Nothing)
        RefreshToolBar()
    End Sub

    Private Sub wbBody_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles wbBody.PreviewKeyDown
        ' Keys already flagged as input keys return without a refresh; all other keys refresh the
        ' toolbar so it follows caret moves.
        If e.IsInputKey Then Exit Sub

        RefreshToolBar()
    End Sub

    Private Sub wbBody_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbBody.GotFocus
        RefreshToolBar()

    End Sub

    ''' <summary>
    ''' Hooked with AddHandler in InitializeControls, because it handles an event of the document
    ''' rather than of the control.
    ''' </summary>
    Private Sub wbBody_DocumentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)
        RefreshToolBar()

    End Sub

    ''' <summary>
    ''' Refreshes when the document is about to take focus, again hooked in InitializeControls.
    ''' </summary>
    Private Sub wbBody_DocumentFocusing(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)
        RefreshToolBar()

    End Sub

End Class
End Namespace
