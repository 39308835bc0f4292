Imports ChartData = fenlaVio.Common.Controls.Chart
Imports fenlaVio.Drawing.Style.Chart

Namespace Global.fenlaVio.Drawing.Chart
''' <summary>
''' Draws a chart into DrawInfo.Width x Height on the given Graphics: background, border and
''' title, then the gallery. With no points only that frame is drawn.
''' </summary>
Public Module CreateGraphics

    ''' <summary>What a chart hands to the drawing routines.</summary>
    Public Class DrawInfo
        ''' <summary>
        ''' The drawing routines read every point from here, series by series, in the order the
        ''' series were added.
        ''' </summary>
        Public Series As ChartData.SerieCollection
        Public Width As Integer
        Public Height As Integer
        Public Font As System.Drawing.Font
        Public ForeColor As System.Drawing.Color
        Public BackColor As System.Drawing.Color
        ''' <summary>
        ''' These styles are only read. BackStyle.Color fills the plot area, BorderStyle and
        ''' TitleStyle shape the frame, GridStyle sets the horizontal lines, and LabelStyle sets
        ''' whether value labels show and how they read.
        ''' </summary>
        Public BackStyle As Style.Chart.BackStyle
        Public BorderStyle As Style.Chart.BorderStyle
        Public DrawStyle As Style.Chart.DrawStyle
        Public GridStyle As Style.Chart.GridStyle
        Public LabelStyle As Style.Chart.LabelStyle
        Public TitleStyle As Style.Chart.TitleStyle
    End Class

    ''' <summary>Bars for each point, the series side by side, with the value over each bar.</summary>
    Public Sub GetCharIstogram(ByVal di As DrawInfo, ByVal g As Graphics)
        Dim plot As Rectangle, yMin, yMax As Double
        ' DrawAxes has already drawn the frame, grid and axes and set plot and the Y range. False
        ' means there are no points, so only the frame is left.
        If Not DrawAxes(di, g, plot, yMin, yMax) Then Exit Sub
        Dim series As List(Of ChartData.PointCollection) = di.Series.Cast(Of ChartData.PointCollection).ToList()
        ' Each X slot is the plot width over the longest series. A 400-wide plot with series of 4
        ' and 5 points gives slots of 80.
        Dim groupWidth As Single = CSng(plot.Width / series.Max(Function(s) s.Count))
        ' Bars fill 80% of a slot and share it among the series. An 80-wide slot with two series
        ' gives bars 32 wide and leaves 8 pixels of margin on each side.
        Dim barWidth As Single = groupWidth * 0.8F / series.Count
        For s As Integer = 0 To series.Count - 1
            For i As Integer = 0 To series(s).Count - 1
                Dim p As ChartData.Point = series(s)(i)
                ' Point i of series s starts at the slot start plus the 10% margin, then s bars
                ' across. With a slot of 80 and bars of 32, point 2 of series 1 starts at Left +
                ' 168 + 32 = Left + 200.
                Dim x As Single = plot.Left + groupWidth * (i + 0.1F) + barWidth * s
                Dim y0 As Integer = YPos(plot, 0, yMin, yMax), y1 As Integer = YPos(plot, p.Y, yMin, yMax)
                ' Bars grow from the zero line, so negative values hang down. Min and Abs keep the
                ' rectangle's top and height valid either way.
                g.FillRectangle(New SolidBrush(p.Color), x, Math.Min(y0, y1), barWidth, Math.Abs(y1 - y0))
                If di.LabelStyle.Visible Then Label(di, g, ValueText(di, p, 0), x + barWidth / 2, Math.Min(y0, y1) - di.Font.Height)
                ' X labels come only from the first series and are centred on each slot, so slots
                ' past its length get no label.
                If s = 0 Then Label(di, g, XText(di, p), plot.Left + groupWidth * (i + 0.5F), plot.Bottom + 2)
            Next
        Next
    End Sub

    ''' <summary>A line for each series through its points, placed by X (a number or a date).</summary>
    Public Sub GetCharTrend(ByVal di As DrawInfo, ByVal g As Graphics)
        Dim plot As Rectangle, yMin, yMax As Double
        If Not DrawAxes(di, g, plot, yMin, yMax) Then Exit Sub
        Dim points As List(Of ChartData.Point) = AllPoints(di)
        Dim xMin As Double = points.Min(Function(p) XValue(p)), xMax As Double = points.Max(Function(p) XValue(p))
        ' When every X is the same, the range is widened by 1 on each side so the division in
        ' position never divides by zero.
        If xMax = xMin Then xMin -= 1 : xMax += 1
        ' X is scaled into the plot with 30 pixels kept free at each side. With X from 0 to 10 on
        ' a 460-wide plot, X = 5 lands at Left + 30 + 0.5 * 400 = Left + 230.
        Dim position = Function(p As ChartData.Point) New PointF(CSng(plot.Left + 30 + (XValue(p) - xMin) / (xMax - xMin) * (plot.Width - 60)), YPos(plot, p.Y, yMin, yMax))
        For Each serie As ChartData.PointCollection In di.Series
            Dim line As PointF() = serie.Cast(Of ChartData.Point).Select(position).ToArray()
            ' DrawLines needs at least two points, so a series with one point shows only its dot.
            If line.Length > 1 Then g.DrawLines(New Pen(serie.Color, 2), line)
            For Each p As ChartData.Point In serie
                Dim at As PointF = position(p)
                g.FillEllipse(New SolidBrush(p.Color), at.X - 4, at.Y - 4, 8, 8)
                If di.LabelStyle.Visible Then Label(di, g, ValueText(di, p, 0), at.X, at.Y - 6 - di.Font.Height)
                ' The X label is written under every point of every series.
                Label(di, g, XText(di, p), at.X, plot.Bottom + 2)
            Next
        Next
    End Sub

    ''' <summary>The first series' points as slices, labelled as LabelStyle.Format says.</summary>
    Public Sub GetPie(ByVal di As DrawInfo, ByVal g As Graphics)
        DrawPie(di, g, False)
    End Sub

    ''' <summary>The same pie, tilted and with depth.</summary>
    Public Sub GetPie3D(ByVal di As DrawInfo, ByVal g As Graphics)
        DrawPie(di, g, True)
    End Sub

    Private Sub DrawPie(ByVal di As DrawInfo, ByVal g As Graphics, ByVal depth As Boolean)
        Dim area As Rectangle = DrawFrame(di, g)
        ' Only the first series is drawn.
        If di.Series.Count = 0 OrElse di.Series(0).Count = 0 Then Exit Sub
        Dim points As List(Of ChartData.Point) = di.Series(0).Cast(Of ChartData.Point).ToList()
        Dim total As Double = points.Sum(Function(p) p.Y)
        ' Each slice sweeps its share of 360 degrees, so the total must be positive.
        If total <= 0 Then Exit Sub
        ' The diameter leaves 140 pixels across for side labels and two text lines plus 20 pixels
        ' in height, and never drops below 10. A 400x300 area with a 13-pixel font gives min(260,
        ' 254) = 254.
        Dim d As Single = Math.Max(10, Math.Min(area.Width - 140, area.Height - 2 * di.Font.Height - 20))
        ' The 3D pie is squashed to 60% of its height and given a depth of 12% of the diameter.
        ' For d = 254 that is h = 152.4 and thick = 30.
        Dim h As Single = If(depth, d * 0.6F, d), thick As Integer = If(depth, CInt(d * 0.12F), 0)
        ' The centre is raised by half the depth so the rim below still fits in the area.
        Dim cx As Single = area.Left + area.Width / 2.0F, cy As Single = area.Top + (area.Height - thick) / 2.0F
        Dim rect As New RectangleF(cx - d / 2, cy - h / 2, d, h), ratio As Double = h / d
        ' The rim comes first: darkened slices are painted from the deepest offset up to 1 pixel,
        ' and the top face then covers all but their lower edge. A flat pie has thick = 0, so this
        ' loop does not run.
        For k As Integer = thick To 1 Step -1
            ' Starting at -90 puts the first slice at the top. Angles then grow clockwise, since y
            ' points down.
            Dim start As Single = -90
            For Each p As ChartData.Point In points
                Dim sweep As Single = CSng(360 * p.Y / total), from As Single = OnEllipse(start, ratio)
                g.FillPie(New SolidBrush(ControlPaint.Dark(p.Color)), rect.X, rect.Y + k, rect.Width, rect.Height, from, OnEllipse(start + sweep, ratio) - from)
                start += sweep
            Next
        Next
        Dim angle As Single = -90
        For Each p As ChartData.Point In points
            Dim sweep As Single = CSng(360 * p.Y / total), from As Single = OnEllipse(angle, ratio)
            Dim span As Single = OnEllipse(angle + sweep, ratio) - from
            g.FillPie(New SolidBrush(p.Color), rect.X, rect.Y, rect.Width, rect.Height, from, span)
            g.DrawPie(New Pen(di.ForeColor), rect.X, rect.Y, rect.Width, rect.Height, from, span)
            If di.LabelStyle.Visible Then
                Dim middle As Double = (angle + sweep / 2) * Math.PI / 180
                Dim text As String = If(p.Caption <> String.Empty, p.Caption & ": ", "") & ValueText(di, p, total)
                ' The label sits beyond the slice's middle angle on the round pie, 30 pixels out
                ' across and 12 pixels out down. On the lower half it also drops by the depth so
                ' it clears the rim.
                Label(di, g, text, CSng(cx + (d / 2 + 30) * Math.Cos(middle)), CSng(cy + (h / 2 + 12) * Math.Sin(middle) + If(Math.Sin(middle) > 0, thick, 0) - di.Font.Height / 2))
            End If
            angle += sweep
        Next
    End Sub

    ''' <summary>
    ''' GDI+ measures a pie's angles on the ellipse itself. This gives, in those terms, the point at
    ''' angle a (degrees) of the round pie squashed to ratio, so that a slice keeps its share of the
    ''' area.
    ''' </summary>
    Private Function OnEllipse(ByVal a As Double, ByVal ratio As Double) As Single
        Dim r As Double = a * Math.PI / 180
        ' With ratio 1 the atan term is 0, and at multiples of 90 degrees sin times cos is 0, so
        ' those angles are unchanged. For a = 45 and ratio 0.6: atan(-0.2 / 0.8) is about -14.04,
        ' giving 30.96, which is atan(0.6), the angle of the squashed point.
        Return CSng(a + Math.Atan((ratio - 1) * Math.Sin(r) * Math.Cos(r) / (Math.Cos(r) ^ 2 + ratio * Math.Sin(r) ^ 2)) * 180 / Math.PI)
    End Function

    ''' <summary>Background, border and title; returns the area left under the title.</summary>
    Private Function DrawFrame(ByVal di As DrawInfo, ByVal g As Graphics) As Rectangle
        ' The whole area is repainted first, so each draw starts from the back colour.
        g.FillRectangle(New SolidBrush(di.BackColor), 0, 0, di.Width, di.Height)
        Dim top As Integer = 5
        If di.TitleStyle.Visible Then
            Dim titleFont As New Font(di.Font.FontFamily, di.Font.Size + 2, FontStyle.Bold)
            Label(di, g, di.TitleStyle.Text, di.Width / 2.0F, top, titleFont)
            ' The title pushes the usable area down by the bold font's height plus 5.
            top += titleFont.Height + 5
        End If
        ' Width - 1 and Height - 1 keep the right and bottom border lines inside the area.
        If di.BorderStyle.Visible Then g.DrawRectangle(New Pen(di.BorderStyle.Color), 0, 0, di.Width - 1, di.Height - 1)
        Return New Rectangle(10, top, di.Width - 20, di.Height - top - 10)
    End Function

    ''' <summary>
    ''' The frame, then the plot area with its grid, value labels and axes. False when there is
    ''' no point to draw.
    ''' </summary>
    Private Function DrawAxes(ByVal di As DrawInfo, ByVal g As Graphics, ByRef plot As Rectangle, ByRef yMin As Double, ByRef yMax As Double) As Boolean
        Dim area As Rectangle = DrawFrame(di, g)
        Dim points As List(Of ChartData.Point) = AllPoints(di)
        If points.Count = 0 Then Return False
        ' The range always includes 0, so bars start on a visible zero line.
        yMin = Math.Min(0, points.Min(Function(p) p.Y))
        yMax = Math.Max(0, points.Max(Function(p) p.Y))
        ' When every point is 0, the range becomes 0 to 1 so YPos never divides by zero.
        If yMax = yMin Then yMax = yMin + 1
        ' The plot leaves 45 pixels on the left for value labels, one font height above it for bar
        ' labels, and a font height plus 4 below it for X labels.
        plot = New Rectangle(area.Left + 45, area.Top + di.Font.Height, area.Width - 45, area.Height - 2 * di.Font.Height - 4)
        g.FillRectangle(New SolidBrush(di.BackStyle.Color), plot)
        ' There is always at least one step, so 0 lines still marks yMin and yMax. Four lines over
        ' -10 to 30 give -10, 0, 10, 20 and 30.
        Dim lines As Integer = Math.Max(1, di.GridStyle.Lines)
        For i As Integer = 0 To lines
            Dim value As Double = yMin + (yMax - yMin) * i / lines
            Dim y As Integer = YPos(plot, value, yMin, yMax)
            If di.GridStyle.Visible Then g.DrawLine(New Pen(di.GridStyle.Color), plot.Left, y, plot.Right, y)
            ' Values are right-aligned in a 43-pixel box left of the plot and are written even
            ' when the grid is hidden.
            g.DrawString(value.ToString("0.##"), di.Font, New SolidBrush(di.ForeColor), New RectangleF(area.Left, y - di.Font.Height / 2.0F, 43, di.Font.Height), New StringFormat With {.Alignment = StringAlignment.Far})
        Next
        Dim axis As New Pen(di.ForeColor)
        g.DrawLine(axis, plot.Left, plot.Top, plot.Left, plot.Bottom)
        ' The X axis lies on the zero line, which the range always includes.
        g.DrawLine(axis, plot.Left, YPos(plot, 0, yMin, yMax), plot.Right, YPos(plot, 0, yMin, yMax))
        Return True
    End Function

    Private Function AllPoints(ByVal di As DrawInfo) As List(Of ChartData.Point)
        Return di.Series.Cast(Of ChartData.PointCollection).SelectMany(Function(s) s.Cast(Of ChartData.Point)).ToList()
    End Function

    Private Function YPos(ByVal plot As Rectangle, ByVal value As Double, ByVal yMin As Double, ByVal yMax As Double) As Integer
        ' Screen y grows downward, so yMin maps to plot.Bottom. In a 200-high plot over 0 to 50,
        ' the value 20 sits 80 pixels above the bottom.
        Return plot.Bottom - CInt((value - yMin) / (yMax - yMin) * plot.Height)
    End Function

    Private Function XValue(ByVal p As ChartData.Point) As Double
        ' Dates become days as a Double, so they scale like numbers.
        If TypeOf p.X Is Date Then Return CDate(p.X).ToOADate()
        Return CDbl(p.X)
    End Function

    ''' <summary>The point's place on the X axis: its date for DATETIME, else its caption or X.</summary>
    Private Function XText(ByVal di As DrawInfo, ByVal p As ChartData.Point) As String
        ' DATETIME needs every X to convert with CDate.
        If di.LabelStyle.Format = LabelStyle.LabelFormatType.DATETIME Then Return CDate(p.X).ToShortDateString()
        If p.Caption <> String.Empty Then Return p.Caption
        Return CStr(p.X)
    End Function

    ''' <summary>The value, its share of total, or value and total, as LabelStyle.Format says.</summary>
    Private Function ValueText(ByVal di As DrawInfo, ByVal p As ChartData.Point, ByVal total As Double) As String
        Select Case di.LabelStyle.Format
            Case LabelStyle.LabelFormatType.VALUE_PERC
                ' The pie passes its total, while bars and lines pass 0, so their share is taken
                ' of all points of all series.
                If total = 0 Then total = AllPoints(di).Sum(Function(o) o.Y)
                Return (p.Y / total).ToString("0.#%")
            Case LabelStyle.LabelFormatType.VALUE_TOTAL
                If total = 0 Then total = AllPoints(di).Sum(Function(o) o.Y)
                Return p.Y & "/" & total
            Case Else
                Return CStr(p.Y)
        End Select
    End Function

    ''' <summary>Writes text centred on x, from y down.</summary>
    Private Sub Label(ByVal di As DrawInfo, ByVal g As Graphics, ByVal text As String, ByVal x As Single, ByVal y As Single, Optional ByVal font As Font = Nothing)
        ' Nothing means the chart's font. DrawFrame passes its bold title font here.
        font = If(font, di.Font)
        ' Only the width is measured, to centre the text, so y is the top of the text.
        Dim width As Single = g.MeasureString(text, font).Width
        g.DrawString(text, font, New SolidBrush(di.ForeColor), x - width / 2, y)
    End Sub

End Module
End Namespace
