Imports W = fenlaVio.Windows.Form
Imports fenlaVio.Drawing.Format.Common
Imports PL = fenlaVio.Windows.Form.PregressList

''' <summary>
''' Checks MultiBox, which holds a single inner control chosen by Format, and ProgressList, which
''' lays out ProgressListItem rows inside pnlBody. Inner returns that one child, so a test can see
''' which control a format produced, while Value is read and written through whichever control is
''' current. The number and money tests set the thread culture and restore it in Finally, because
''' the typed text is parsed and formatted with it.
''' </summary>
Public Class MultiBoxTests

    Private Shared Function Inner(box As Control) As Control
        ' Single throws unless the box holds exactly one child, so every use also checks that.
        Return box.Controls.Cast(Of Control).Single()
    End Function

    <Fact>
    Public Sub FormatChoosesTheInnerControlAndValueReadsAndWritesIt()
        Dim changes As New List(Of String)
        Dim box As New W.MultiBox With {.Caption = "Attivo"}
        AddHandler box.ValueChanged, Sub(v) changes.Add(v)
        ' The default format gives a CheckBox whose text is Caption.
        Assert.IsType(Of CheckBox)(Inner(box))
        Assert.Equal("Attivo", Inner(box).Text)
        box.Value = "True"
        ' Changing Caption after Value leaves the value intact.
        box.Caption = "Sì"
        Assert.Equal("True", box.Value)

        box.Format = Value.Date
        Assert.IsAssignableFrom(Of DateTimePicker)(Inner(box))
        box.Value = #3/5/1990#.ToString()
        ' Changing DateFormat after Value keeps the same date.
        box.DateFormat = DateTimePickerFormat.Long
        Assert.Equal(#3/5/1990#, CType(Inner(box), DateTimePicker).Value.Date)

        box.Format = Value.Text
        Assert.IsType(Of W.TextBox)(Inner(box))
        box.Value = "testo libero"
        Assert.Equal("testo libero", box.Value)
        ' ValueChanged passes the new value, so the last entry is the text just written.
        Assert.Equal("testo libero", changes.Last())
    End Sub

    <Fact>
    Public Sub LeavingTheTextBoxMakesNumbersIntegersAndMoneyDecimals()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            Dim box As New W.MultiBox(Value.Number)
            box.Format = Value.Number
            Dim inner = Field(box, "m_TextBox")
            ' Under it-IT, "3,6" is read as 3.6 and rounded to "4".
            box.Value = "3,6"
            Assert.Equal("4", box.Value)
            inner.Text = "tre"
            ' Raising OnValidated on the inner box runs the leave-time conversion; "tre" is not a
            ' number and becomes "0".
            Raise(inner, "OnValidated")
            Assert.Equal("0", box.Value)
            inner.Text = "99999999999"
            Raise(inner, "OnValidated")
            ' 99999999999 exceeds the Integer range and also becomes "0".
            Assert.Equal("0", box.Value)

            box.Format = Value.Money
            box.NumDigitAfterDecimal = 2
            box.ValueOnError = "1"
            inner.Text = "12.5"
            ' With two decimals under it-IT, "12.5" becomes "12,50".
            Raise(inner, "OnValidated")
            Assert.Equal("12,50", box.Value)
            inner.Text = ""
            Raise(inner, "OnValidated")
            ' Empty text falls back to ValueOnError "1", formatted as "1,00".
            Assert.Equal("1,00", box.Value)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub MoneyLeftTwiceKeepsItsValueUnderAnyCulture()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' Each entry is a culture name, then a space, then the value expected under it.
            For Each expected In {"it-IT 1.234,50", "en-US 1,234.50"}
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(expected.Split(" "c)(0))
                Dim box As New W.MultiBox With {.Format = Value.Money, .NumDigitAfterDecimal = 2}
                Dim inner = Field(box, "m_TextBox")
                inner.Text = "1234.5"
                Raise(inner, "OnValidated")
                ' The second validation reparses the already formatted text; it must keep 1234.5,
                ' shown as "1.234,50" or "1,234.50".
                Raise(inner, "OnValidated")
                Assert.Equal(expected.Split(" "c)(1), box.Value)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub ListValueShowsThePlaceholderAndSelectsByValueThenText()
        Dim box As New W.MultiBox With {.Format = Value.ListValue}
        box.ListValue.Add(New System.Web.UI.WebControls.ListItem("Milano", "MI"))
        box.ListValue.Add(New System.Web.UI.WebControls.ListItem("Roma", "RM"))
        box.ListValueFill()
        Dim combo = CType(Inner(box), System.Windows.Forms.ComboBox)
        Assert.Equal({"[Seleziona]", "Milano", "Roma"}, combo.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        ' The placeholder "[Seleziona]" comes first, and with nothing chosen Value reads "-1".
        Assert.Equal("-1", box.Value)
        ' Value is matched against item values first ("RM" selects Roma), then against texts
        ' ("Milano" yields "MI").
        box.Value = "RM"
        Assert.Equal("Roma", box.ListValueSelected)
        box.Value = "Milano"
        Assert.Equal("MI", box.Value)
        Dim said As String = Nothing
        ' An unmatched value shows an error dialog and leaves the selection on Milano.
        Answer("frmMessageBox", Sub(f)
                                    said = Find(Of Control)(f, "lblMessage").Text
                                    Ui.Click(f, "btn01")
                                End Sub, Sub() box.Value = "Torino")
        Assert.Equal("Index non presente nell'insieme degli items", said)
        Assert.Equal("MI", box.Value)
    End Sub

    <Fact>
    Public Sub AnErrorKeptByValueShowsOnceInPlaceOfTheControl()
        Dim box As New W.MultiBox
        box.Value = "forse"
        ' "forse" is not a boolean for the default CheckBox; the next Render shows a Label
        ' mentioning it in place of the control.
        box.Render()
        Dim label = Inner(box)
        Assert.IsType(Of System.Windows.Forms.Label)(label)
        Assert.Contains("forse", label.Text)
        ' The error is shown once: the following Render brings the CheckBox back.
        box.Render()
        Assert.IsType(Of CheckBox)(Inner(box))
    End Sub

    Private Shared Function Rows(list As PL.ProgressList) As PL.ProgressListItem()
        ' Rows are the ProgressListItem controls inside pnlBody, in their control order.
        Return Find(Of Panel)(list, "pnlBody").Controls.Cast(Of PL.ProgressListItem).ToArray()
    End Function

    <Fact>
    Public Sub ProgressListShowsItsRowsAndKeepsThemNumbered()
        Dim list As New PL.ProgressList With {.Width = 300, .Height = 300}
        Assert.Equal("Esempio", Find(Of Control)(list, "lblTitle").Text)
        ' A new list starts with the title "Esempio" and 8 rows; Clear removes every one.
        Assert.Equal(8, Rows(list).Length)
        list.Items.Clear()
        Assert.Empty(Rows(list))

        Dim done = list.Items.GetNewItem(PL.ProgressListItem.ItemStatus.Done)
        Dim tick As New Bitmap(4, 4)
        done.Text = "Copia" : done.DoneImage = tick
        list.Items.AddItem(done)
        Dim failed = list.Items.GetNewItem(PL.ProgressListItem.ItemStatus.Abort)
        failed.ErrorMessage = "Disco pieno" : failed.Text = "Salva"
        list.Items.AddItem(failed)
        Dim running = list.Items.GetNewItem(PL.ProgressListItem.ItemStatus.Progress)
        running.ProgressMaximum = 200
        ' A value of 250 over a maximum of 200 is held at 200, and the label reads "200 %".
        running.Value = 250
        list.Items.AddItem(running)
        list.Items.AddItem(list.Items.GetNewItem())
        Assert.Equal(4, Rows(list).Length)
        ' Rows stack downward in the order they were added.
        Assert.True(Rows(list)(1).Top > Rows(list)(0).Top)

        Assert.Same(tick, CType(Field(done, "m_PictureBox"), PictureBox).Image)
        Dim label = failed.Controls.OfType(Of System.Windows.Forms.Label).Single()
        ' An Abort row shows its ErrorMessage in its label's tooltip.
        Assert.Contains("Disco pieno", CType(Field(failed, "m_Tooltip"), ToolTip).GetToolTip(label))
        Assert.Equal(200, running.Value)
        Assert.Equal("200 %", running.Controls.OfType(Of System.Windows.Forms.Label).Single().Text)
        Assert.Equal(200, running.Controls.OfType(Of ProgressBar).Single().Value)
        Dim old = running.Controls.OfType(Of ProgressBar).Single()
        ' Lowering the maximum to 150 and setting the status again rebuilds the row: the label
        ' reads "150 %" and the old progress bar is disposed.
        running.ProgressMaximum = 150
        running.Status = PL.ProgressListItem.ItemStatus.Progress
        Assert.Equal("150 %", running.Controls.OfType(Of System.Windows.Forms.Label).Single().Text)
        Assert.True(old.IsDisposed)

        list.Items.Remove(failed)
        ' Removing a row keeps the others in order; RemoveAt(0) then shifts running to the front.
        Assert.Equal({done, running}, Rows(list).Take(2))
        list.Items.RemoveAt(0)
        Assert.Same(running, list.Items(0))
        list.Items.Remove(running)
        Assert.Equal(1, list.Items.Count)

        ' BackStyle changes reach pnlBody's border and each row's back color; CaptionStyle changes
        ' reach lblTitle.
        list.BackStyle.Style = fenlaVio.Drawing.Format.Border.BorderStyle.None
        list.BackStyle.Color = Color.Azure
        Assert.Equal(BorderStyle.None, Find(Of Panel)(list, "pnlBody").BorderStyle)
        Assert.Equal(Color.Azure, Rows(list)(0).BackColor)
        list.CaptionStyle.Text = "Copia in corso"
        list.CaptionStyle.Visible = False
        Assert.Equal("Copia in corso", Find(Of Control)(list, "lblTitle").Text)
        Assert.False(Find(Of Control)(list, "lblTitle").Visible)
    End Sub

End Class
