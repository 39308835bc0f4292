Imports W = fenlaVio.Windows.Form

Public Class BarCodeTests

    ''' <summary>
    ''' Reads Code 39 back from one row of pixels: runs of dark and light, each wide when more
    ''' than twice the narrowest, turned into characters with the control's own tables.
    ''' </summary>
    Private Shared Function Decode(bar As W.BarCodePicture, bmp As Bitmap, y As Integer) As String
        ' runs holds the pixel width of each same-colour stretch across the row, and dark holds
        ' whether that stretch is dark; both lists grow in step.
        Dim runs As New List(Of Integer), dark As New List(Of Boolean)
        For x = 0 To bmp.Width - 1
            Dim d = bmp.GetPixel(x, y).GetBrightness() < 0.5
            If dark.Count > 0 AndAlso dark.Last() = d Then
                runs(runs.Count - 1) += 1
            Else
                runs.Add(1) : dark.Add(d)
            End If
        Next
        Dim first = dark.IndexOf(True), last = dark.LastIndexOf(True)
        ' Keeps only the runs from the first dark one to the last, dropping the light margins on
        ' either side, so the list starts and ends with a bar.
        runs = runs.GetRange(first, last - first + 1)
        ' The narrowest run sets the unit. With narrow 2 px, a 6 px run counts as wide (6 > 4) and
        ' a 4 px run as narrow.
        Dim narrow = runs.Min()
        ' Decoding borrows the control's own character list and pattern table, so the two must
        ' share one order: pattern i encodes alphabet character i.
        Dim alphabet = CStr(Field(bar, "alphabet39")), patterns = CType(Field(bar, "coded39Char"), String())
        Dim text = ""
        ' A Code 39 character is 9 elements (5 bars and 4 spaces) followed by a 1-element gap,
        ' hence steps of 10 and Take(9).
        For i = 0 To runs.Count - 1 Step 10
            Dim pattern = String.Concat(runs.Skip(i).Take(9).Select(Function(r) If(r > 2 * narrow, "1", "0")))
            ' An unknown pattern gives index -1, and indexing the string with -1 throws rather
            ' than returning a character.
            text &= alphabet(Array.IndexOf(patterns, pattern))
        Next
        Return text
    End Function

    Private Shared Function Saved(bar As W.BarCodePicture) As Bitmap
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        bar.Save(path)
        ' Loading from the bytes rather than from the path leaves the Bitmap independent of the
        ' temp file.
        Return New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(path)))
    End Function

    <Fact>
    Public Sub SaveWritesTheBarcodeOfCodeAtTheControlsSize()
        Dim bar As New W.BarCodePicture With {.Width = 400, .Height = 100, .Code = "AB-12.$"}
        Dim bmp = Saved(bar)
        Assert.Equal(New Size(400, 100), bmp.Size)
        ' The control frames the code with the Code 39 start/stop character *, which the decoder
        ' reads back like any other character.
        Assert.Equal("*AB-12.$*", Decode(bar, bmp, 50))
        bar.Weight = fenlaVio.Drawing.Format.Common.Weight.Thin
        Assert.Equal("*AB-12.$*", Decode(bar, Saved(bar), 50))
    End Sub

    Private Shared Function Ink(bmp As Bitmap, area As Rectangle) As Rectangle
        Dim xs As New List(Of Integer), ys As New List(Of Integer)
        For x = area.Left To area.Right - 1
            For y = area.Top To area.Bottom - 1
                If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then xs.Add(x) : ys.Add(y)
            Next
        Next
        If xs.Count = 0 Then Return Rectangle.Empty
        ' +1 turns the last inked pixel into an exclusive right and bottom edge, as Rectangle
        ' expects.
        Return Rectangle.FromLTRB(xs.Min(), ys.Min(), xs.Max() + 1, ys.Max() + 1)
    End Function

    <Fact>
    Public Sub HeaderFooterMarginsAndAlignPlaceTheDrawing()
        Dim bar As New W.BarCodePicture With {.Width = 400, .Height = 120, .Code = "42"}
        bar.HeaderStyle.Text = "Articolo"
        Dim centre = Ink(Saved(bar), New Rectangle(0, 0, 400, 120))
        ' Centred means at least 105 px of blank on each side of the ink, and top and bottom gaps
        ' between 5 and 10 px.
        Assert.InRange(centre.Left, 5 + 100, 200)
        Assert.InRange(400 - centre.Right, 5 + 100, 200)
        Assert.InRange(centre.Top, 5, 10)
        Assert.InRange(120 - centre.Bottom, 5, 10)

        bar.Align = StringAlignment.Near
        bar.MarginStyle.Left = 20
        Dim near = Ink(Saved(bar), New Rectangle(0, 0, 400, 120))
        Assert.InRange(near.Left, 20, 22)

        bar.Align = StringAlignment.Far
        ' Far alignment leaves 5 to 7 px to the right edge, even with the left margin of 20 still
        ' set.
        Assert.InRange(400 - Ink(Saved(bar), New Rectangle(0, 0, 400, 120)).Right, 5, 7)

        ' Without header and footer the bars take the whole height inside the margins.
        bar.HeaderStyle.Visible = False
        bar.FooterStyle.Visible = False
        Dim bars = Ink(Saved(bar), New Rectangle(0, 0, 400, 120))
        ' The bars span from 5 to 115 of the 120 px height, leaving a 5 px margin above and below.
        Assert.Equal(5, bars.Top)
        Assert.Equal(115, bars.Bottom)
    End Sub

    <Fact>
    Public Sub ACharacterOutsideTheAlphabetDrawsNoBars()
        Dim bar As New W.BarCodePicture With {.Width = 400, .Height = 100, .Code = "AB_C", .BackColor = Color.White}
        bar.FooterStyle.Visible = False : bar.HeaderStyle.Visible = False
        Dim bmp = Saved(bar)
        Dim reds = 0, blacks = 0
        For x = 0 To 399
            For y = 0 To 99
                Dim c = bmp.GetPixel(x, y)
                ' Reddish pixels (strong red, weak green) mark the fault. No near-black pixel may
                ' appear, because no bar is drawn.
                If c.R > 150 AndAlso c.G < 100 Then reds += 1
                If c.GetBrightness() < 0.2 Then blacks += 1
            Next
        Next
        Assert.True(reds > 20, "the fault is shown")
        Assert.Equal(0, blacks)
    End Sub

    <Fact>
    Public Sub ChangingCodeAlignWeightOrAStyleRepaints()
        Dim bar As New W.BarCodePicture With {.Width = 300, .Height = 80}
        Dim paints = 0
        AddHandler bar.Paint, Sub() paints += 1
        ' Hosting lets the control actually paint. DoEvents then handles the pending paint, so the
        ' count rises before each assertion.
        Dim f = Host(bar)
        Try
            Dim changes As Action() = {Sub() bar.Code = "99", Sub() bar.Align = StringAlignment.Far,
                                       Sub() bar.Weight = fenlaVio.Drawing.Format.Common.Weight.Thick,
                                       Sub() bar.MarginStyle.Top = 8, Sub() bar.HeaderStyle.Text = "Lotto", Sub() bar.FooterStyle.Color = Color.Blue}
            For Each change In changes
                Dim before = paints
                change()
                Application.DoEvents()
                Assert.True(paints > before)
            Next
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ABadPathShowsTheErrorDialog()
        Dim bar As New W.BarCodePicture
        Dim said As String = Nothing
        Answer("frmMessageBox", Sub(f)
                                    said = f.Text
                                    Ui.Click(f, "btn01")
                                End Sub, Sub() bar.Save("/percorso/inesistente/codice.png"))
        Assert.Equal("Si sono verificati i seguenti errori:", said)
    End Sub

    <Fact>
    Public Sub PrintingAPageDrawsTheSameBarcode()
        Dim bar As New W.BarCodePicture With {.Width = 400, .Height = 100, .Code = "PAG1", .BackColor = Color.White}
        Dim bmp As New Bitmap(400, 100)
        Using g = Graphics.FromImage(bmp)
            Dim page As New Rectangle(0, 0, 400, 100)
            ' Raises OnPrintPage on the document held in m_PrtDocument, with a Graphics over a 400
            ' by 100 bitmap the size of the control, so the page is decoded just like a saved
            ' image.
            Raise(Field(bar, "m_PrtDocument"), "OnPrintPage", New Printing.PrintPageEventArgs(g, page, page, New Printing.PageSettings()))
        End Using
        Assert.Equal("*PAG1*", Decode(bar, bmp, 50))
    End Sub

End Class
