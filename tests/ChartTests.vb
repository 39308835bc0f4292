Imports W = fenlaVio.Windows.Form
Imports fenlaVio.Drawing.Style.Chart

''' <summary>
''' Charts are drawn to bitmaps and checked by counting pixels of exactly a series colour, so only
''' those pixels weigh in the assertions.
''' </summary>
Public Class ChartTests

    ''' <summary>
    ''' Replaces every series with one red series whose points take X from 1 upward, Y from the
    ''' given values and captions M1, M2 and so on, so each drawing depends only on the values
    ''' passed.
    ''' </summary>
    Private Shared Sub Fill(chart As W.Chart, ParamArray values As Double())
        chart.Series.Clear()
        Dim serie = chart.Series.AddSerie("Vendite")
        serie.Color = Color.Red
        For i = 0 To values.Length - 1
            Dim p = serie.GetNewPoint()
            p.X = i + 1 : p.Y = values(i) : p.Caption = "M" & (i + 1)
            serie.AddPoint(p)
        Next
    End Sub

    ''' <summary>The height of the run of red pixels in column x.</summary>
    Private Shared Function RedHeight(bmp As Bitmap, x As Integer) As Integer
        ' Counts red pixels anywhere in the column rather than one contiguous run, so it equals
        ' the bar height only while nothing else red crosses that column.
        Return Enumerable.Range(0, bmp.Height).Count(Function(y) bmp.GetPixel(x, y).ToArgb() = Color.Red.ToArgb())
    End Function

    ''' <summary>
    ''' Samples every second column and row, so the count is about a quarter of the red area; it
    ''' serves only as a rough size or to compare drawings.
    ''' </summary>
    Private Shared Function Reds(bmp As Bitmap) As Integer
        Dim n = 0
        For x = 0 To bmp.Width - 1 Step 2
            For y = 0 To bmp.Height - 1 Step 2
                If bmp.GetPixel(x, y).ToArgb() = Color.Red.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub ANewChartShowsItsSampleSeries()
        ' A new chart is not empty: it holds one sample series of three coloured points.
        Dim chart As New W.Chart
        Dim serie = chart.Series.Cast(Of fenlaVio.Common.Controls.Chart.PointCollection).Single()
        Assert.Equal("Esempio 1", serie.Name)
        Assert.Equal({28.0, 80.0, 64.0}, serie.Cast(Of fenlaVio.Common.Controls.Chart.Point).Select(Function(p) p.Y).ToArray())
        Assert.Equal({Color.Red, Color.Blue, Color.Green}, serie.Cast(Of fenlaVio.Common.Controls.Chart.Point).Select(Function(p) p.Color).ToArray())
        ' With the date label format the sample's X values are read as dates, the second point's
        ' being today.
        chart.LabelStyle.Format = LabelStyle.LabelFormatType.DATETIME
        Assert.Equal(Today, CDate(chart.Series(0)(1).X))
    End Sub

    <Fact>
    Public Sub HistogramBarsFollowTheData()
        Dim chart As New W.Chart
        ' Values 10 and 40 should give bars in a 1 to 4 ratio; the first and last red columns are
        ' taken as the two bars, allowing 3.8 to 4.2 for pixel rounding.
        Fill(chart, 10, 40)
        Dim bmp = chart.DrawToBitmap()
        ' DrawToBitmap with no arguments renders at 500 by 360.
        Assert.Equal(New Size(500, 360), bmp.Size)
        ' Two bars share the plot width right of the value labels.
        Dim columns = Enumerable.Range(0, 500).Where(Function(x) RedHeight(bmp, x) > 0).ToArray()
        Dim low = RedHeight(bmp, columns.First()), high = RedHeight(bmp, columns.Last())
        Assert.InRange(high / low, 3.8, 4.2)
    End Sub

    <Fact>
    Public Sub EachGalleryDrawsTheCallersData()
        Dim chart As New W.Chart
        Dim drawn As New List(Of Bitmap)
        ' Each gallery is drawn with the same three values, then the pie once more with 3D on,
        ' giving four drawings.
        For Each gallery In {GalleryType.Histogram, GalleryType.Trend, GalleryType.Pie}
            chart.DrawStyle.Gallery = gallery
            Fill(chart, 10, 40, 25)
            drawn.Add(chart.DrawToBitmap())
        Next
        chart.DrawStyle.Effect_3D = True
        drawn.Add(chart.DrawToBitmap())
        ' Each drawing must show the red series, and consecutive drawings must differ in red area,
        ' showing that the gallery or the 3D flag changed what was drawn.
        Assert.All(drawn, Sub(b) Assert.True(Reds(b) > 50))
        For i = 0 To drawn.Count - 2
            Assert.NotEqual(Reds(drawn(i)), Reds(drawn(i + 1)))
        Next

        ' With no point only the frame is drawn.
        chart.Series.Clear()
        Assert.Equal(0, Reds(chart.DrawToBitmap()))
    End Sub

    <Fact>
    Public Sub Pie3DSlicesCoverTheirShareOfTheTopFace()
        Dim chart As New W.Chart
        chart.DrawStyle.Gallery = GalleryType.Pie
        chart.DrawStyle.Effect_3D = True
        ' Values 10, 40, 25 and 50 sum to 125, so the slices are 8, 32, 20 and 40 percent; each
        ' slice gets its own colour so its pixels can be counted apart.
        Fill(chart, 10, 40, 25, 50)
        Dim colours = {Color.Red, Color.Blue, Color.Lime, Color.Magenta}
        For i = 0 To 3 : chart.Series(0)(i).Color = colours(i) : Next
        Dim bmp = chart.DrawToBitmap(), argb = colours.Select(Function(c) c.ToArgb()).ToArray()
        Dim counts(3) As Integer
        For x = 0 To bmp.Width - 1
            For y = 0 To bmp.Height - 1
                Dim i = Array.IndexOf(argb, bmp.GetPixel(x, y).ToArgb())
                If i >= 0 Then counts(i) += 1
            Next
        Next
        ' Shares are of the counted slice pixels only, so background and frame do not enter, and
        ' each must lie within one point of its expected percentage.
        Dim shares = counts.Select(Function(n) 100.0 * n / counts.Sum()).ToArray()
        For i = 0 To 3
            Assert.InRange(shares(i), {8, 32, 20, 40}(i) - 1, {8, 32, 20, 40}(i) + 1)
        Next
    End Sub

    <Fact>
    Public Sub PieLabelsFollowTheLabelFormat()
        Dim chart As New W.Chart
        Dim drawn As New List(Of String)
        chart.DrawStyle.Gallery = GalleryType.Pie
        For Each labelFormat In {LabelStyle.LabelFormatType.VALUE, LabelStyle.LabelFormatType.VALUE_PERC, LabelStyle.LabelFormatType.VALUE_TOTAL}
            chart.LabelStyle.Format = labelFormat
            Fill(chart, 10, 30)
            Dim b = chart.DrawToBitmap()
            ' Fingerprints a drawing by reading every seventh pixel in row order: sample i lies at
            ' x = 7i mod width, y = 7i div width, so i = 100 on a 500-wide image is pixel (200,
            ' 1).
            drawn.Add(String.Join(",", Enumerable.Range(0, b.Width * b.Height \ 7).Select(Function(i) b.GetPixel(i * 7 Mod b.Width, i * 7 \ b.Width).ToArgb())))
        Next
        ' The three label formats must each produce a different picture.
        Assert.Equal(3, drawn.Distinct().Count())
        chart.LabelStyle.Visible = False
        Dim bare = chart.DrawToBitmap()
        ' Hiding the labels must give a picture unlike any of the labelled ones.
        Assert.DoesNotContain(String.Join(",", Enumerable.Range(0, bare.Width * bare.Height \ 7).Select(Function(i) bare.GetPixel(i * 7 Mod bare.Width, i * 7 \ bare.Width).ToArgb())), drawn)
    End Sub

    <Fact>
    Public Sub BeginUpDateSuspendsDrawingUntilEndUpDate()
        Dim chart As New W.Chart
        ' While an update is open, drawing shows no series; EndUpDate brings it back.
        chart.BeginUpDate()
        Fill(chart, 10, 40)
        Assert.Equal(0, Reds(chart.DrawToBitmap()))
        chart.EndUpDate()
        Assert.True(Reds(chart.DrawToBitmap()) > 50)
    End Sub

    <Fact>
    Public Sub PreviewPrintsTheChartWithTheNoteUnderIt()
        Dim chart As New W.Chart
        Fill(chart, 10, 40)
        ' Mono first says that no printer is installed, then shows the preview window.
        Dim title As String = Nothing, deadline = Now.AddSeconds(20)
        ' Polls every 100 ms because the preview blocks the test while open; each tick closes any
        ' message box first, then waits up to 20 seconds for the preview and records its title
        ' before closing it.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim open = Application.OpenForms.Cast(Of Form).ToArray()
                               Dim box = open.FirstOrDefault(Function(o) o.GetType().Name = "MessageBoxForm")
                               If box IsNot Nothing Then box.Close() : Return
                               Dim preview = open.OfType(Of PrintPreviewDialog).FirstOrDefault()
                               If preview Is Nothing AndAlso Now < deadline Then Return
                               t.Stop()
                               ' The null-conditional calls let the deadline pass without a
                               ' preview, leaving title Nothing so the assertion fails instead of
                               ' the tick throwing.
                               title = preview?.Text
                               preview?.Close()
                           End Sub
        t.Start()
        chart.Preview("Nota di prova")
        t.Dispose()
        Assert.Equal("Grafico", title)
        Dim page As New Bitmap(500, 460)
        Using g = Graphics.FromImage(page)
            g.Clear(Color.White)
            ' Prints one page straight into a 500 by 460 bitmap by raising the private print
            ' document's page event, so no printer is needed.
            Raise(Field(chart, "m_PrintDocument"), "OnPrintPage", New Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 500, 460), New Rectangle(0, 0, 500, 460), New Printing.PageSettings()))
        End Using
        Assert.True(Reds(page) > 50)
        ' The chart fills the top 360 rows, so a dark pixel on row 372 between x 20 and 219 can
        ' only come from the note printed beneath it.
        Assert.True(Enumerable.Range(20, 200).Any(Function(x) page.GetPixel(x, 372).GetBrightness() < 0.5), "note under the chart")
    End Sub

End Class
