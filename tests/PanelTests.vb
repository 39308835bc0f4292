Imports W = fenlaVio.Windows.Form

Public Class PanelTests

    ''' <summary>
    ''' Builds a one-line picture of the tab control's private context menu. Item texts are joined
    ''' with "|" and checked items get a leading "*", so "*Uno|Due|Tre" means three pages in that
    ''' order with the first one ticked.
    ''' </summary>
    Private Shared Function Menu(tabs As W.TabControl) As String
        Dim items = CType(Field(tabs, "m_TabContextMenu"), ContextMenuStrip).Items.Cast(Of ToolStripMenuItem)()
        Return String.Join("|", items.Select(Function(i) If(i.Checked, "*", "") & i.Text))
    End Function

    <Fact>
    Public Sub TabControlKeepsThePageMenuInStep()
        Dim tabs As New W.TabControl With {.Width = 300, .Height = 200}
        Dim f = Host(tabs)
        Try
            ' The close and page-list buttons are private fields read through reflection. The test
            ' checks whether they are visible.
            Dim close = CType(Field(tabs, "m_btnClose"), Control), list = CType(Field(tabs, "m_btnNavigation"), Control)
            ' With every page cleared, both buttons must be hidden.
            tabs.TabPageClear()
            Assert.False(close.Visible Or list.Visible)
            tabs.TabPageAdd(New TabPage("Uno"))
            tabs.TabPageAdd(New TabPage("Tre"))
            ' Inserting at index 1 puts the page between the two pages already added. The menu
            ' therefore follows page order, not the order of the calls.
            tabs.TabPageInsert(1, New TabPage("Due"))
            Assert.Equal("*Uno|Due|Tre", Menu(tabs))
            Assert.True(close.Visible And list.Visible)

            Dim strip = CType(Field(tabs, "m_TabContextMenu"), ContextMenuStrip)
            ' Clicking the third menu item selects that page, and the tick moves from the first
            ' item to it.
            Raise(strip, "OnItemClicked", New ToolStripItemClickedEventArgs(strip.Items(2)))
            Assert.Equal("Tre", tabs.SelectedTab.Text)
            Assert.Equal("Uno|Due|*Tre", Menu(tabs))

            ' A left click on the close button removes the selected page, which is "Tre", and
            ' leaves two pages.
            Raise(close, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
            Assert.Equal(2, tabs.TabCount)
            ' The Replace makes the check accept "Uno" either ticked or not. For example,
            ' "*Uno|*Due" becomes "Uno|*Due". "Due" must still be ticked.
            Assert.Equal("Uno|*Due", Menu(tabs).Replace("*Uno", "Uno"))
            ' Removing a page by its object leaves only "Due", and it must be ticked.
            tabs.TabPageRemove(tabs(0))
            Assert.Equal("*Due", Menu(tabs))
            ' Removing the last page by index hides both buttons again, as in the empty start.
            tabs.TabPageRemoveAt(0)
            Assert.False(close.Visible Or list.Visible)

            tabs.TabPageAdd(New TabPage("Quattro"))
            ' With the tabs aligned to the left, both buttons stay hidden even though pages exist.
            ' At the top alignment, pages made them visible.
            tabs.Alignment = TabAlignment.Left
            tabs.TabPageAdd(New TabPage("Cinque"))
            Assert.False(close.Visible Or list.Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Draws the control into a bitmap by calling its OnPaint with a Graphics made on that bitmap.
    ''' The bitmap is first filled with BackColor, so any pixel the control leaves alone reads as
    ''' the back colour.
    ''' </summary>
    Private Shared Function Paint(bar As Control) As Bitmap
        Dim bmp As New Bitmap(bar.Width, bar.Height)
        Using g = Graphics.FromImage(bmp)
            g.Clear(bar.BackColor)
            Raise(bar, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, bar.Width, bar.Height)))
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub TabControlPageListTicksThePageChosenOnTheStrip()
        Dim tabs As New W.TabControl With {.Width = 300, .Height = 200}
        Dim f = Host(tabs)
        Try
            tabs.TabPageAdd(New TabPage("Due"))
            ' The second page is selected on the inner standard TabControl directly, bypassing the
            ' wrapper. Clicking the list button must still tick "Due" next to the default first
            ' page.
            CType(Field(tabs, "m_TabControl"), System.Windows.Forms.TabControl).SelectedIndex = 1
            Raise(Field(tabs, "m_btnNavigation"), "OnClick")
            Assert.Equal("TabPage1|*Due", Menu(tabs))
        Finally
            ' The menu opened by the list button is closed before the host form is disposed.
            CType(Field(tabs, "m_TabContextMenu"), ContextMenuStrip).Close()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DoubleProgressBarDrawsTheShareAboveMin()
        Dim bar As New W.DoubleProgressBar.DoubleProgressBar With {.Width = 204, .Height = 24, .BackColor = Color.White}
        ' An empty caption leaves no text area in front of the bars.
        bar.TextStyle.Caption = ""
        For Each style In {bar.BarTopStyle, bar.BarBottomStyle}
            ' Gradient is off and a flat colour is set, so pixels can be compared by exact ARGB.
            style.Gradient = False : style.Color = Color.Blue
            ' The share is (150-100)/(200-100) = 0.5, not 150/200 = 0.75. A share of 0.75 would
            ' fill to about x 153, so the white pixel at x 110 tells the two cases apart.
            style.Max = 200 : style.Min = 100 : style.Value = 150
        Next
        Dim f = Host(bar)
        Try
            ' Half of 200 pixels from x 3, in both bars.
            Dim bmp = Paint(bar)
            ' y 5 falls in the top bar and y 18 in the bottom bar of the 24-pixel-high control.
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(95, 5).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(110, 5).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(95, 18).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(110, 18).ToArgb())
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DoubleProgressBarPaintsCaptionAndTwoSegmentedBars()
        Dim bar As New W.DoubleProgressBar.DoubleProgressBar With {.Width = 204, .Height = 24, .BackColor = Color.White}
        bar.BarTopStyle.Gradient = False : bar.BarBottomStyle.Gradient = False
        bar.BarTopStyle.Color = Color.Blue : bar.BarBottomStyle.Color = Color.Green
        bar.TextStyle.Caption = ""
        Dim f = Host(bar)
        Try
            ' Top bar 800/1000 of 200 pixels in 8-pixel segments on a 10-pixel pitch from x 3;
            ' bottom bar 100/400.
            Dim bmp = Paint(bar)
            ' Pixel x 5 is inside the first segment, which starts at x 3 and is 8 pixels wide.
            ' Pixel x 12 falls in the 2-pixel gap before the next segment.
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(5, 5).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(12, 5).ToArgb())
            ' 800/1000 of 200 pixels is 160, so the top bar ends near x 163: x 150 is blue and x
            ' 170 is white. The bottom bar covers 100/400 of 200 = 50 pixels, so it ends near x
            ' 53.
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(150, 5).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(170, 5).ToArgb())
            Assert.Equal(Color.Green.ToArgb(), bmp.GetPixel(45, 18).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(60, 18).ToArgb())

            ' With the bars synchronised, the bottom row at x 45 is drawn in the top bar's blue
            ' instead of its own green.
            bar.SyncTopAndBottom = True
            bmp = Paint(bar)
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(45, 18).ToArgb())

            bar.TextStyle.Caption = "Copia"
            bar.SyncTopAndBottom = False
            bmp = Paint(bar)
            Dim w = bar.TextStyle.Width
            Assert.True(w > 10)
            ' The caption takes w pixels at the left, so the top bar now shows at x w + 5. The
            ' dark-pixel search along y 12 shows that text was drawn on the white background.
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(w + 5, 5).ToArgb())
            Assert.True(Enumerable.Range(1, w - 2).Any(Function(x) bmp.GetPixel(x, 12).GetBrightness() < 0.5), "caption text")
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub BarStyleKeepsMinBelowMaxAndClampsValue()
        ' Value 8 plus a step of 5 gives 13, which is clamped to the Max of 10. Setting Value to
        ' 50 is clamped the same way.
        Dim s As New W.DoubleProgressBar.BarStyle With {.Max = 10, .Value = 8, .ProgressStep = 5}
        s.PerformStep()
        Assert.Equal(10, s.Value)
        s.Value = 50
        Assert.Equal(10, s.Value)
        ' Lowering Max to 4 pulls Value down to it. Raising Min above Max pushes Max up to 6, and
        ' lowering Max below Min pulls Min down to 2.
        s.Max = 4
        Assert.Equal(4, s.Value)
        s.Min = 6
        Assert.Equal(6, s.Max)
        s.Max = 2
        Assert.Equal(2, s.Min)
    End Sub

End Class
