Imports W = fenlaVio.Windows.Form

''' <summary>
''' Each test builds a control, usually hosts it on a form next to a plain TextBox that serves as
''' somewhere else to move focus, drives it through events or private fields, and disposes the host
''' in Finally so a failed assertion does not leave a form open.
''' </summary>
Public Class BoxTests

    <Fact>
    Public Sub TextBoxShowsTextOnEmptyUntilFocusedAndColoursOnFocus()
        Dim other As New System.Windows.Forms.TextBox
        ' The placeholder is held as the box's real Text while it is empty and unfocused, so
        ' reading Text before any focus already gives the placeholder string in the empty colour.
        Dim box As New W.TextBox With {.TextOnEmpty = "Cerca...", .ForeColorOnEmpty = Color.Gray, .BackColor_OnEnter = Color.Yellow, .BackColor_OnLeave = Color.White}
        Dim f = Host(other, box)
        Try
            Assert.Equal("Cerca...", box.Text)
            Assert.Equal(Color.Gray, box.ForeColor)
            box.Focus()
            ' On entry the placeholder is removed, leaving an empty Text, and the fore colour
            ' returns to the default of a plain TextBox, which is why it is compared with the
            ' other box rather than with a fixed colour.
            Assert.Equal("", box.Text)
            Assert.Equal(other.ForeColor, box.ForeColor)
            Assert.Equal(Color.Yellow, box.BackColor)
            ' Leaving with nothing typed puts the placeholder and its grey back and applies the
            ' leave colour.
            other.Focus()
            Assert.Equal("Cerca...", box.Text)
            Assert.Equal(Color.Gray, box.ForeColor)
            Assert.Equal(Color.White, box.BackColor)
            ' Once real text is typed, leaving keeps that text and the normal fore colour; the
            ' placeholder only returns for an empty box.
            box.Focus()
            box.Text = "Rossi"
            other.Focus()
            Assert.Equal("Rossi", box.Text)
            Assert.Equal(other.ForeColor, box.ForeColor)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TextBoxRestoresTheHostsForeColorAfterItsPlaceholder()
        Dim other As New System.Windows.Forms.TextBox
        ' A fore colour set before the placeholder is the one restored on focus, not the system
        ' default.
        Dim box As New W.TextBox With {.ForeColor = Color.Blue, .TextOnEmpty = "Cerca...", .ForeColorOnEmpty = Color.Gray}
        Dim f = Host(other, box)
        Try
            box.Focus()
            Assert.Equal(Color.Blue, box.ForeColor)
            other.Focus()
            Assert.Equal(Color.Gray, box.ForeColor)
            box.Focus()
            box.Text = "Rossi"
            other.Focus()
            Assert.Equal(Color.Blue, box.ForeColor)
            ' Changing the empty colour while the box holds text must not recolour it; the new
            ' colour would only apply the next time the box is left empty.
            box.ForeColorOnEmpty = Color.Silver
            Assert.Equal("Rossi", box.Text)
            Assert.Equal(Color.Blue, box.ForeColor)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Supplies one instance of each focus-coloured control to the theory; each yielded array is
    ''' the argument list for one run.
    ''' </summary>
    Public Shared Iterator Function FocusBoxes() As IEnumerable(Of Object())
        Yield {New W.MaskedTextBox}
        Yield {New W.NumericUpDown}
        Yield {New W.ComboBox}
        Yield {New W.DateTimePicker}
    End Function

    <Theory, MemberData(NameOf(FocusBoxes))>
    Public Sub BoxesTakeTheirFocusColours(box As Object)
        Dim other As New System.Windows.Forms.TextBox
        box.BackColor_OnEnter = Color.Yellow
        box.BackColor_OnLeave = Color.Azure
        Dim f = Host(other, box)
        Try
            box.Focus()
            Assert.Equal(Color.Yellow, box.BackColor)
            other.Focus()
            Assert.Equal(Color.Azure, box.BackColor)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ButtonTakesHoverColoursOnlyWithoutVisualStyleBackColor()
        ' Hover and leave colours only apply when the visual-style background is off: Orange on
        ' hover, Olive on leave.
        Dim b As New W.Button With {.BackColor_OnMouseHover = Color.Orange, .BackColor_OnMouseLeave = Color.Olive, .UseVisualStyleBackColor = False}
        Raise(b, "OnMouseHover")
        Assert.Equal(Color.Orange, b.BackColor)
        Raise(b, "OnMouseLeave")
        Assert.Equal(Color.Olive, b.BackColor)
        ' With the visual-style background back on, a further hover must leave the last colour,
        ' Olive, untouched.
        b.UseVisualStyleBackColor = True
        Raise(b, "OnMouseHover")
        Assert.Equal(Color.Olive, b.BackColor)
    End Sub

    <Fact>
    Public Sub ColorBoxPaintsItsValueAndTakesTheColourChosenOnOk()
        Dim box As New W.ColorBox With {.Value = Color.Blue}
        Assert.Equal(Color.Blue, box.BackColor)
        ' Sets the colour on the box's private ColorDialog before pressing the named button, so
        ' the new colour is present whichever button closes the dialog and only OK may carry it
        ' into Value.
        Dim choose = Sub(button As String)
                         Answer("DialogForm", Sub(d)
                                                  CType(Field(box, "m_CD"), ColorDialog).Color = Color.FromArgb(10, 20, 30)
                                                  d.Controls.OfType(Of System.Windows.Forms.Button).First(Function(b) b.Text = button).PerformClick()
                                              End Sub, Sub() Raise(box, "OnClick"))
                     End Sub
        ' Cancel keeps the old Value even though the dialog's colour was changed.
        choose("Cancel")
        Assert.Equal(Color.Blue, box.Value)
        choose("OK")
        Assert.Equal(Color.FromArgb(10, 20, 30), box.Value)
        ' Taking a new Value also repaints the background with it.
        Assert.Equal(Color.FromArgb(10, 20, 30), box.BackColor)
    End Sub

    <Fact>
    Public Sub AddressBoxEditsItsItemInTheDialog()
        Dim box As New W.AddressBox.AddressBox With {.Item = New W.AddressBox.Item("Via Roma", "5", "20100", "Milano", "Italia", "MI")}
        Dim seen As String = Nothing
        ' Opens the address dialog through the box's private button, records what the dialog
        ' shows, changes the city and closes the dialog with the named button.
        Dim edit = Sub(button As String, city As String)
                       Answer("frmAddressBox", Sub(d)
                                                   seen = Find(Of Control)(d, "txtName").Text & "|" & Find(Of Control)(d, "txtProvince").Text
                                                   Find(Of Control)(d, "txtCity").Text = city
                                                   Ui.Click(d, button)
                                               End Sub, Sub() CType(Field(box, "m_Button"), System.Windows.Forms.Button).PerformClick())
                   End Sub
        Dim f = Host(box)
        Try
            ' The displayed text is built as name, "n.", number, postal code, city, province,
            ' country.
            Assert.Equal("Via Roma n. 5 20100 Milano MI Italia", box.Text)
            ' Cancel discards the city change: the item and the text stay as they were.
            edit("btnCancel", "Roma")
            Assert.Equal("Via Roma|MI", seen)
            Assert.Equal("Milano", box.Item.City)
            Assert.Equal("Via Roma n. 5 20100 Milano MI Italia", box.Text)
            ' OK writes the new city into the item and rebuilds the text from it.
            edit("btnOK", "Monza")
            Assert.Equal("Monza", box.Item.City)
            Assert.Equal("Via Roma n. 5 20100 Monza MI Italia", box.Text)

            Dim inner = CType(Field(box, "m_TextBox"), Control)
            ' Releasing Tab in the inner text box does not re-read the text into the item, so the
            ' city set by the dialog survives.
            Raise(inner, "OnKeyUp", New KeyEventArgs(Keys.Tab))
            Assert.Equal("Monza", box.Item.City)
            inner.Text = "Piazza Duomo"
            ' Any other key re-reads the typed text as a whole: it becomes the name, and the other
            ' parts, city included, are cleared.
            Raise(inner, "OnKeyUp", New KeyEventArgs(Keys.O))
            Assert.Equal("Piazza Duomo", box.Item.Name)
            Assert.Equal("", box.Item.City)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AddressBoxRaisesTextChangedWhenTheDialogFillsIt()
        Dim box As New W.AddressBox.AddressBox With {.Item = New W.AddressBox.Item("Via Roma", "5", "20100", "Milano", "Italia", "MI")}
        Dim raised As String = Nothing
        ' TextChanged here carries the new text as its only argument.
        AddHandler box.TextChanged, Sub(v) raised = v
        Answer("frmAddressBox", Sub(d)
                                    Find(Of Control)(d, "txtCity").Text = "Monza"
                                    Ui.Click(d, "btnOK")
                                End Sub, Sub() CType(Field(box, "m_Button"), System.Windows.Forms.Button).PerformClick())
        ' Filling the item from the dialog raises TextChanged with the rebuilt text, not only
        ' typing does.
        Assert.Equal("Via Roma n. 5 20100 Monza MI Italia", raised)
    End Sub

    <Fact>
    Public Sub SearchBoxesRaiseTextChangedWithTheirText()
        Dim search As New W.SearchBox, file As New W.SearchFileBox
        Dim raised As New List(Of String)
        AddHandler search.TextChanged, Sub(v) raised.Add(v)
        AddHandler file.TextChanged, Sub(v) raised.Add(v)
        ' The search box is written through its inner text box and the file box through Text; each
        ' must raise its own TextChanged with the new string, in that order.
        CType(Field(search, "m_TextBox"), Control).Text = "ros"
        file.Text = "/tmp/foto.png"
        Assert.Equal({"ros", "/tmp/foto.png"}, raised)
    End Sub

    <Fact>
    Public Sub SearchBoxSearchesThenNavigatesTheCollection()
        ' The counter label has a FixedSingle border painted through user32, which Mono lacks,
        ' so it is kept hidden and never painted.
        Dim box As New W.SearchBox With {.Width = 258, .Text = "ros"}
        ' The counter is reached through the private label so its text can be read while it stays
        ' hidden.
        Dim counter = CType(Field(box, "m_lblProgress"), Control)
        counter.Visible = False
        Dim host = Ui.Host(box)
        Dim searched As String = Nothing, items As New List(Of String)
        AddHandler box.Search, Sub(t) searched = t
        AddHandler box.NavigationChanged, Sub(el, i) items.Add(el & "@" & i)
        ' Clicking search raises Search with the current text; with no results yet the text box is
        ' still part of the control.
        Raise(Field(box, "m_btnSearch"), "OnClick")
        Assert.Equal("ros", searched)
        Assert.Contains(Field(box, "m_TextBox"), box.Controls.Cast(Of Object))

        Dim found As New Collection From {"Rossi", "Rossini", "Rosso"}
        ' Assigning a result collection switches the box to navigation: the counter starts at the
        ' first of three and the text box is taken out of the controls.
        box.Collection = found
        ' Lets queued window messages run so the switch to navigation is complete before the
        ' counter is read.
        Application.DoEvents()
        Assert.Equal("1/3", counter.Text)
        Assert.DoesNotContain(Field(box, "m_TextBox"), box.Controls.Cast(Of Object))
        ' Previous from the first item wraps to the last, 3/3, and Next from the last wraps back
        ' to 1/3.
        Raise(Field(box, "m_btnPrevious"), "OnClick")
        Assert.Equal("3/3", counter.Text)
        Raise(Field(box, "m_btnNext"), "OnClick")
        Assert.Equal("1/3", counter.Text)
        ' Next moves to 2/3, raising the second item with index 2; choosing combo index 2 then
        ' moves to 3/3, so the NavigationChanged index is one-based while the combo index is
        ' zero-based.
        Raise(Field(box, "m_btnNext"), "OnClick")
        CType(Field(box, "m_cmbItem"), System.Windows.Forms.ComboBox).SelectedIndex = 2
        Assert.Equal("3/3", counter.Text)
        Assert.Equal("Rosso@3", items.Last())
        Assert.Contains("Rossini@2", items)

        ' Cancel ends navigation: text and collection are emptied and the search button returns.
        Raise(Field(box, "m_btnCancel"), "OnClick")
        Assert.Equal("", box.Text)
        Assert.Equal(0, box.Collection.Count)
        Assert.Contains(Field(box, "m_btnSearch"), box.Controls.Cast(Of Object))
        host.Dispose()
    End Sub

    <Fact>
    Public Sub SearchFileBoxPutsTheChosenFileInText()
        ' A real file is written to the temp folder so the open dialog can accept it by name.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "searchfilebox.txt")
        IO.File.WriteAllText(path, "x")
        Dim box As New W.SearchFileBox With {.Filter = "Testo|*.txt", .Text = "prima"}
        Dim types As String = Nothing
        Dim choose = Sub(button As String)
                         Answer("DialogForm", Sub(d)
                                                  ' Only combos of exactly the ComboBox type are
                                                  ' taken, skipping derived combo controls in the
                                                  ' dialog; the first shows the file-type filter, the
                                                  ' second takes the file name.
                                                  Dim combos = d.Controls.OfType(Of System.Windows.Forms.ComboBox).Where(Function(c) c.GetType() Is GetType(System.Windows.Forms.ComboBox)).ToArray()
                                                  types = combos(0).Text
                                                  combos(1).Text = path
                                                  d.Controls.OfType(Of System.Windows.Forms.Button).First(Function(b) b.Text = button).PerformClick()
                                              End Sub, Sub() Raise(Field(box, "m_Button"), "OnClick"))
                     End Sub
        ' Cancel keeps the previous text, and the type list shows the filter's description, the
        ' part before the bar.
        choose("Cancel")
        Assert.Equal("prima", box.Text)
        Assert.Equal("Testo", types)
        ' Open puts the full chosen path into Text.
        choose("Open")
        Assert.Equal(path, box.Text)
    End Sub

End Class
