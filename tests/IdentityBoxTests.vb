Imports W = fenlaVio.Windows.Form
Imports fenlaVio.Common.Controls

''' <summary>
''' The Utility checks are tested on literal codes; the box tests drive validation by raising
''' OnValidated on the private inner text box, and Said answers the message shown by the action with
''' btn01 and gives back its text, or Nothing when none appears.
''' </summary>
Public Class IdentityBoxTests

    <Fact>
    Public Sub CheckPIVAWantsElevenDigitsWithTheirCheckDigit()
        ' Eleven digits with the right last check digit pass; the same first ten with another last
        ' digit fail, as do ten digits and a letter in place of a digit.
        Assert.True(IvaBox.Utility.CheckPIVA("01234567897"))
        Assert.False(IvaBox.Utility.CheckPIVA("01234567890"))
        Assert.False(IvaBox.Utility.CheckPIVA("0123456789"))
        Assert.False(IvaBox.Utility.CheckPIVA("0123456789A"))
    End Sub

    <Fact>
    Public Sub CheckWantsTheCodiceFiscalePatternWithItsCheckCharacter()
        ' Letters may be lower case; a wrong check character, a length of 15 or a wrong letter in
        ' the month position fails.
        Assert.True(FiscalCodeBox.Utility.Check("RSSMRA85T10A562S"))
        Assert.True(FiscalCodeBox.Utility.Check("rssmra85t10a562s"))
        Assert.False(FiscalCodeBox.Utility.Check("RSSMRA85T10A562T"))
        Assert.False(FiscalCodeBox.Utility.Check("RSSMRA85T10A562"))
        ' Z is not one of the twelve month letters A B C D E H L M P R S T, so the pattern itself
        ' rejects the code.
        Assert.False(FiscalCodeBox.Utility.Check("RSSMRA85Z10A562S"))
    End Sub

    <Fact>
    Public Sub GetCFComputesTheCodeOfKnownPeople()
        ' VB date literals are month first: December 10 1985 gives 85, month letter T and day 10
        ' for a man.
        Assert.Equal("RSSMRA85T10A562S", FiscalCodeBox.Utility.GetCF("Rossi", "Mario", #12/10/1985#, "M"c, "A562"))
        ' March 5 1990 gives 90 and C; for a woman 40 is added to the day, so 5 becomes 45.
        Assert.Equal("BNCNNA90C45F205N", FiscalCodeBox.Utility.GetCF("Bianchi", "Anna", #3/5/1990#, "F"c, "F205"))
        ' A short surname is padded with X; a name with four or more consonants takes the 1st, 3rd and 4th.
        Assert.Equal("FOXGFR70L01H501Z", FiscalCodeBox.Utility.GetCF("Fo", "Gianfranco", #7/1/1970#, "M"c, "H501"))
        ' An empty first name yields an empty code rather than an exception.
        Assert.Equal("", FiscalCodeBox.Utility.GetCF("Rossi", "", #7/1/1970#, "M"c, "H501"))
    End Sub

    <Fact>
    Public Sub IvaBoxChecksOnLeavingAndOnItsButton()
        Dim box As New W.IvaBox
        Dim inner = CType(Field(box, "m_TextBox"), Control), button = Field(box, "m_Button")
        ' With nothing typed the button asks for a number.
        Assert.Equal("Inserire una partita IVA.", Said("btn01", Sub() Raise(button, "OnClick")))
        box.Text = "01234567890"
        ' Leaving with a wrong number warns that the text is not valid; the button then reports it
        ' as not correct, a different message.
        Assert.Equal("Testo inserito non valido.", Said("btn01", Sub() Raise(inner, "OnValidated")))
        Assert.Equal("Testo inserito non corretto.", Said("btn01", Sub() Raise(button, "OnClick")))
        box.Text = "01234567897"
        Raise(inner, "OnValidated")
        ' After a valid number has been validated the button confirms it.
        Assert.Equal("Testo inserito corretto.", Said("btn01", Sub() Raise(button, "OnClick")))
    End Sub

    <Fact>
    Public Sub IvaBoxRaisesTextChangedWhenLeftValidOrEmpty()
        Dim box As New W.IvaBox
        Dim inner = Field(box, "m_TextBox")
        Dim raised As New List(Of String)
        AddHandler box.TextChanged, Sub(v) raised.Add(v)
        box.Text = "01234567890"
        ' The invalid number raises no TextChanged and its warning is answered through Said so the
        ' test does not block; the valid number and the cleared box each raise it once.
        Said("btn01", Sub() Raise(inner, "OnValidated"))
        box.Text = "01234567897"
        Raise(inner, "OnValidated")
        box.Text = ""
        Raise(inner, "OnValidated")
        Assert.Equal({"01234567897", ""}, raised)
    End Sub

    <Fact>
    Public Sub FiscalCodeBoxGivesNoWarningWhileAValidCodeIsTyped()
        Dim box As New W.FiscalCodeBox.FiscalCodeBox
        Dim inner = CType(Field(box, "m_TextBox"), TextBoxBase)
        Assert.Null(Said("btn01", Sub()
                                      ' Typing the code one character at a time through
                                      ' SelectedText, as a user would, must never show a warning
                                      ' although every prefix is incomplete.
                                      For Each c In "rssmra85t10a562s"
                                          inner.SelectedText = c
                                      Next
                                  End Sub))
        Assert.True(CType(Field(box, "m_Button"), Control).Enabled)
        ' Typed letters are upper-cased and the caret stays at the end, position 16, after the
        ' case change.
        Assert.Equal("RSSMRA85T10A562S", inner.Text)
        Assert.Equal(16, inner.SelectionStart)
    End Sub

    <Fact>
    Public Sub FiscalCodeBoxChecksWhatIsTypedAndComputesTheCodeInItsDialog()
        ' City code table from which the dialog fills its city list.
        Dim cities As New FiscalCodeBox.FiscalCodeBoxData.CityCodeDataTable
        cities.Rows.Add("F205", "Milano")
        cities.Rows.Add("H501", "Roma")
        Dim box As New W.FiscalCodeBox.FiscalCodeBox With {.CityCodeDataTable = cities}
        Dim button = CType(Field(box, "m_Button"), Control)
        ' Setting Text also upper-cases it, and a valid code keeps the dialog button enabled.
        box.Text = "rssmra85t10a562s"
        Assert.Equal("RSSMRA85T10A562S", box.Text)
        Assert.True(button.Enabled)
        ' An eleven-digit number that is not a valid VAT number is rejected and disables the
        ' button; a valid VAT number is accepted and enables it again.
        box.Text = "01234567890"
        Assert.Equal("Testo inserito non valido.", Said("btn01", Sub() Raise(Field(box, "m_TextBox"), "OnValidated")))
        Assert.False(button.Enabled)
        box.Text = "01234567897"
        Raise(Field(box, "m_TextBox"), "OnValidated")
        Assert.True(button.Enabled)

        ' The dialog opens on this item: surname, the city name looked up from H501, and the
        ' female option.
        box.Item = New W.FiscalCodeBox.Item("Bianchi", "Anna", #3/5/1990#, "F"c, "H501")
        Dim raised As String = Nothing, shown As String = Nothing
        AddHandler box.TextChanged, Sub(v) raised = v
        Answer("frmFiscalCodeBox", Sub(f)
                                       Dim city = Find(Of System.Windows.Forms.ComboBox)(f, "cmbCityCode")
                                       shown = Find(Of Control)(f, "txtLastname").Text & "|" & city.Text & "|" & Find(Of RadioButton)(f, "rdbF").Checked
                                       ' Choosing another city code and OK recomputes the code
                                       ' with it and raises TextChanged with the new code.
                                       city.SelectedValue = "F205"
                                       Ui.Click(f, "btnOK")
                                   End Sub, Sub() Raise(button, "OnClick"))
        Assert.Equal("Bianchi|Roma|True", shown)
        Assert.Equal("BNCNNA90C45F205N", box.Text)
        Assert.Equal("BNCNNA90C45F205N", raised)
    End Sub

    <Fact>
    Public Sub NameBoxEditsTheNameWithBothTitleLists()
        Dim box As New W.NameBox.NameBox
        ' The item's parts are set directly, so no text event fires before the dialog.
        box.Item.Name = "Mario" : box.Item.LastName = "Rossi"
        Dim firsts As String = Nothing, raised As String = Nothing
        AddHandler box.TextChanged, Sub(v) raised = v
        Dim edit = Sub(button As String)
                       Answer("frmNameBox", Sub(f)
                                                ' Both title lists start with the empty-display
                                                ' entry, and the name field is filled from the item.
                                                Dim title = Find(Of System.Windows.Forms.ComboBox)(f, "cmbTitle"), strange = Find(Of System.Windows.Forms.ComboBox)(f, "cmbTitleStrange")
                                                firsts = title.GetItemText(title.Items(0)) & "|" & strange.GetItemText(strange.Items(0)) & "|" & Find(Of Control)(f, "txtName").Text
                                                title.Text = "Dott."
                                                Find(Of Control)(f, "txtSecondName").Text = "Luigi"
                                                Ui.Click(f, button)
                                            End Sub, Sub() Raise(Field(box, "m_Button"), "OnClick"))
                   End Sub
        ' Cancel keeps the text and raises nothing.
        edit("btnCancel")
        Assert.Equal(fenlaVio.Common.Constant.Empty.Display & "|" & fenlaVio.Common.Constant.Empty.Display & "|Mario", firsts)
        Assert.Equal("Mario Rossi", box.Text)
        Assert.Null(raised)
        ' OK rebuilds the text as title, name, second name, surname.
        edit("btnOK")
        Assert.Equal("Dott. Mario Luigi Rossi", box.Text)
        Assert.Equal("Dott. Mario Luigi Rossi", raised)
        ' Tab does not re-read the text, so the title chosen in the dialog stays and the other
        ' title list keeps its empty entry.
        Raise(Field(box, "m_TextBox"), "OnKeyUp", New KeyEventArgs(Keys.Tab))
        Assert.Equal("Dott.", box.Item.Title)
        Assert.Equal(fenlaVio.Common.Constant.Empty.Display, box.Item.TitleStrange)
    End Sub

End Class
