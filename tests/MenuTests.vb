Imports W = fenlaVio.Windows.Form
Imports fenlaVio.Windows.Form.Forms.Menu

''' <summary>
''' Exercises the menu bar form and the compact menu form through their public members and their
''' named inner controls. Bar creates a shown bar with both OpenForm options cleared, each test
''' drives it, and Done tears it down in a fixed order: children first, then the owned forms, then
''' the bar. Panel, Help and Buttons read named members of the bar, so assertions can inspect the
''' control panel, the help panel and the two lists of per-window buttons. Fades and command
''' enabling complete some time after the call, so tests poll with WaitFor under a limit instead of
''' asserting at once.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' A shown menu bar that neither closes its panel nor tiles on OpenForm.
    ''' </summary>
    Private Shared Function Bar() As frmMenuBar
        ' Both checks are cleared so OpenForm neither hides the control panel nor rearranges
        ' children; the test that needs those behaviours turns them on after the bar is shown.
        Dim b As New frmMenuBar With {.chkMenuCloseOnSelected = False, .chkMenuTileOnSelected = False}
        b.Show()
        ' Pumps pending messages so the bar's load and layout have run before a test compares
        ' sizes or positions, such as a child's Top against b.Height.
        Application.DoEvents()
        Return b
    End Function

    Private Shared Sub Done(b As frmMenuBar)
        ' Closes every child the test opened, so no child window is still open when the owned
        ' panels and the bar are disposed below.
        b.CloaseAllWindows()
        ' Mono leaves the owned forms when their owner is disposed.
        For Each f In b.OwnedForms : f.Dispose() : Next
        b.Dispose()
    End Sub

    Private Shared Function Panel(b As frmMenuBar) As System.Windows.Forms.Form
        ' The control panel holding tvMenu and tsMenu is reached by member name.
        Return CType(Field(b, "m_frmControlPanel"), System.Windows.Forms.Form)
    End Function

    Private Shared Function Help(b As frmMenuBar) As System.Windows.Forms.Form
        Return CType(Field(b, "m_frmHelp"), System.Windows.Forms.Form)
    End Function

    Private Shared Function Buttons(b As frmMenuBar) As String
        ' Yields "windows-menu texts|help-strip texts", e.g. "Clienti|Clienti" for one child named
        ' Clienti and "|" for none; OfType keeps only ToolStripButton items from each list.
        Dim windows = CType(Field(b, "btnWindows"), ToolStripMenuItem).DropDownItems.OfType(Of ToolStripButton).Select(Function(i) i.Text)
        Dim strip = Find(Of ToolStrip)(Help(b), "tsForms").Items.OfType(Of ToolStripButton).Select(Function(i) i.Text)
        Return String.Join(",", windows) & "|" & String.Join(",", strip)
    End Function

    <Fact>
    Public Sub TheHostFillsTheTreeAndToolbarAndNodesReachIt()
        Dim b = Bar()
        Dim tree = Find(Of TreeView)(Panel(b), "tvMenu")
        Dim reached As New List(Of String)
        ' Records each node the bar reports through its event, so the mouse path and the keyboard
        ' path can be checked together, in order.
        AddHandler b.tvMenu_NodeMouseDoubleClick, Sub(s, e) reached.Add(e.Node.Text)
        b.tvMenuBeginUpdate()
        b.tvMenuNodesAdd(New W.TreeNode With {.Name = "clienti", .Text = "Clienti", .Value = "1"})
        b.tvMenuNodesAdd(New W.TreeNode With {.Name = "fornitori", .Text = "Fornitori"})
        b.tvMenuEndUpdate()
        b.tsMenuItemsAdd(New W.ToolStripButton("Archivi"))
        ' Searching by name with True must return exactly one node, and it must carry Value "1".
        Dim found = b.tvMenuNodesFind("clienti", True)
        Assert.Equal("1", CType(found.Single(), W.TreeNode).Value)
        Assert.Contains("Archivi", Find(Of ToolStrip)(Panel(b), "tsMenu").Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))

        ' A double-click on Clienti, then Enter on the selected Fornitori, must both surface as
        ' the same bar event, in that order.
        Raise(tree, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(found(0), MouseButtons.Left, 2, 0, 0))
        tree.SelectedNode = tree.Nodes(1)
        Raise(tree, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal({"Clienti", "Fornitori"}, reached)
        ' Clearing through the bar empties the panel's own TreeView.
        b.tvMenuNodesClear()
        Assert.Equal(0, tree.Nodes.Count)
        Done(b)
    End Sub

    <Fact>
    Public Sub TheMenuButtonFadesThePanelInAndEscapeClosesIt()
        Dim b = Bar()
        Dim p = Panel(b)
        Assert.False(p.Visible)
        b.MenuClick()
        ' The fade runs over time; opacity reaching 1 together with the menu button being enabled
        ' again marks the end of the fade-in.
        Assert.True(WaitFor(Function() p.Opacity >= 1 AndAlso b.MenuButtonEnabled, 5))
        Assert.True(p.Visible)
        ' Escape is raised on the bar, not on the panel, and must fade the panel out to hidden
        ' with opacity at or below 0.
        Raise(b, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.True(WaitFor(Function() Not p.Visible, 5))
        Assert.True(p.Opacity <= 0)
        Done(b)
    End Sub

    <Fact>
    Public Sub OpenFormAddsAChildWithItsButtonsAndAsksBeforeADuplicate()
        Dim b = Bar()
        Dim first As New System.Windows.Forms.Form With {.Text = "Clienti"}
        b.OpenForm(first)
        Assert.True(first.Visible)
        ' The child is placed just under the bar: its Top equals the bar's Height.
        Assert.Equal(b.Height, first.Top)
        Assert.Equal("Clienti|Clienti", Buttons(b))

        Dim duplicate As New System.Windows.Forms.Form With {.Text = "Clienti"}
        ' A second form with the same Text triggers the prompt; answering btn02 refuses it, and
        ' the refused form ends disposed.
        Assert.Equal("La finestra Clienti è già aperta, si desidera aprirne un'altra?", Said("btn02", Sub() b.OpenForm(duplicate)))
        Assert.True(duplicate.IsDisposed)
        ' Answering btn01 accepts the duplicate, giving two buttons in each list.
        Said("btn01", Sub() b.OpenForm(New System.Windows.Forms.Form With {.Text = "Clienti"}))
        Assert.Equal("Clienti,Clienti|Clienti,Clienti", Buttons(b))

        ' Disposing a child removes its buttons from both lists with no call to the bar.
        first.Dispose()
        Assert.Equal("Clienti|Clienti", Buttons(b))
        Done(b)
    End Sub

    <Fact>
    Public Sub OpenFormClosesThePanelOrTilesAsItsChecksSay()
        Dim b = Bar()
        ' Opens the panel and waits for the fade-in to end, so the close caused by OpenForm starts
        ' from a fully shown panel.
        b.MenuClick()
        WaitFor(Function() b.MenuButtonEnabled, 5)
        b.chkMenuCloseOnSelected = True
        b.chkMenuTileOnSelected = True
        Dim one As New System.Windows.Forms.Form With {.Text = "Uno"}, two As New System.Windows.Forms.Form With {.Text = "Due"}
        b.OpenForm(one)
        b.OpenForm(two)
        Assert.True(WaitFor(Function() Not Panel(b).Visible, 5))
        ' With tiling on, the two children share a height and stack with no gap: one.Bottom equals
        ' two.Top.
        Assert.Equal(one.Height, two.Height)
        Assert.Equal(one.Bottom, two.Top)
        Done(b)
    End Sub

    <Fact>
    Public Sub TheWindowCommandsArrangeTheChildren()
        Dim b = Bar()
        Dim one As New System.Windows.Forms.Form With {.Text = "Uno"}, two As New System.Windows.Forms.Form With {.Text = "Due"}
        b.OpenForm(one)
        b.OpenForm(two)
        ' The commands are enabled by the bar's clock once there are children.
        Assert.True(WaitFor(Function() CType(Field(b, "btnWindowCascade"), ToolStripItem).Enabled, 3))
        ' Clicks a command by its member name, as a user would.
        Dim press = Sub(name As String) CType(Field(b, name), ToolStripItem).PerformClick()
        press("btnWindowCascade")
        ' Cascade offsets the second child by 20 pixels on both axes from the first.
        Assert.Equal(New Point(one.Left + 20, one.Top + 20), two.Location)
        press("btnWindowTile")
        Assert.Equal(one.Bottom, two.Top)
        press("btnWindowsMaximize")
        ' Maximize gives both children the same bounds.
        Assert.Equal(one.Bounds, two.Bounds)
        ' Minimizing all (btnWindowsArrangeIcon) needs a window manager, which Xvfb runs without.
        ' The help panel's commands reach the bar too.
        CType(Field(Help(b), "btntsFormsCascade"), ToolStripItem).PerformClick()
        ' The help panel's cascade yields the same 20-pixel offset as the bar's command.
        Assert.Equal(New Point(one.Left + 20, one.Top + 20), two.Location)
        CType(Field(Help(b), "btntsFormsCloseAll"), ToolStripItem).PerformClick()
        ' Close-all disposes every child and, with them, every button, leaving "|".
        Assert.True(one.IsDisposed And two.IsDisposed)
        Assert.Equal("|", Buttons(b))
        Done(b)
    End Sub

    <Fact>
    Public Sub ApplicationsShowTheHelpPanelAndTheAssistantFollowsTheBar()
        Dim b = Bar()
        Dim child As New System.Windows.Forms.Form With {.Text = "Uno"}
        b.OpenForm(child)
        Dim hidden = 0
        AddHandler b.Applications_Hide, Sub() hidden += 1
        ' Showing applications shows the help panel and narrows each child to the working area
        ' width minus pnlHelp's width.
        b.MenuApplications = True
        Assert.True(Help(b).Visible)
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Width - Find(Of Panel)(Help(b), "pnlHelp").Width, child.Width)
        ' Hiding from the help panel clears MenuApplications, raises Applications_Hide once and
        ' gives the child the full working area width back.
        CType(Field(Help(b), "btntsFormsHide"), ToolStripItem).PerformClick()
        Assert.False(b.MenuApplications)
        Assert.Equal(1, hidden)
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Width, child.Width)

        b.MenuApplications = True
        ' Settings made on the bar must reach the form GetAssistant returns: volume 20, the voice,
        ' and a hidden log list that still receives the notification in its second column.
        b.MenuAssistant = True
        b.MenuAssistantVolume = 20
        b.MenuAssistantVoice = "Voce italiana maschile"
        b.MenuAssistantLog = False
        b.Assistant_Add_Notify("Benvenuto")
        Dim a = b.GetAssistant
        Assert.True(a.Visible)
        Assert.Equal(20, a.Volume)
        Assert.Equal("Voce italiana maschile", a.Voice)
        Assert.False(Find(Of ListView)(a, "lv").Visible)
        Assert.Equal("Benvenuto", Find(Of ListView)(a, "lv").Items(0).SubItems(1).Text)
        Done(b)
    End Sub

    <Fact>
    Public Sub AboutOpensAndClosingAsksFirst()
        Dim b = Bar()
        Dim title As String = Nothing
        ' Clicking btnInfo opens frmAbout; the handler records its title and closes it with OK
        ' before the click returns.
        Answer("frmAbout", Sub(f)
                               title = f.Text
                               Ui.Click(f, "btnOK")
                           End Sub, Sub() CType(Field(b, "btnInfo"), ToolStripItem).PerformClick())
        Assert.Equal("Informazioni su fenlaVio.Windows.Form", title)
        ' Closing asks first; btn02 declines, so the bar stays undisposed and visible.
        Assert.Equal("Chiudere fenlaVio.Windows.Form?", Said("btn02", Sub() b.Close()))
        Assert.False(b.IsDisposed)
        Assert.True(b.Visible)
        ' A close caused by system shutdown is not cancelled, checked by raising OnFormClosing
        ' directly with these args.
        Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
        Raise(b, "OnFormClosing", shutdown)
        Assert.False(shutdown.Cancel)
        Done(b)
    End Sub

    <Fact>
    Public Sub TheCompactMenuOpensWindowsAndReportsItsMenus()
        ' The compact form is shown without Bar and Done; its window commands start disabled until
        ' a child is open.
        Dim c As New frmMenuCompact
        c.Show()
        Application.DoEvents()
        Dim cascade = CType(Field(c, "btnWindowCascade"), ToolStripItem)
        Assert.False(cascade.Enabled)
        Dim one As New System.Windows.Forms.Form With {.Text = "Uno"}
        c.OpenForm(one, False)
        ' The cascade command becomes enabled some time after OpenForm, so the test waits for it.
        Assert.True(WaitFor(Function() cascade.Enabled, 3))
        Dim duplicate As New System.Windows.Forms.Form With {.Text = "Uno"}
        ' Without the second argument, a duplicate title triggers the same prompt and refusal rule
        ' as on the bar.
        Assert.Equal("La finestra Uno è già aperta, si desidera aprirne un'altra?", Said("btn02", Sub() c.OpenForm(duplicate)))
        Assert.True(duplicate.IsDisposed)
        Dim two As New System.Windows.Forms.Form With {.Text = "Due"}
        c.OpenForm(two, False)
        cascade.PerformClick()
        ' Compares the offset between the two children, which cascade sets to 20 on each axis.
        Assert.Equal(New Point(20, 20), two.Location - New Size(one.Location))
        CType(Field(c, "btnWindowClose"), ToolStripItem).PerformClick()
        Assert.True(one.IsDisposed And two.IsDisposed)

        Dim menus As New List(Of String)
        ' A tree node double-click raises MenuClick and a double-click on a selected list item
        ' raises SubMenuClick, in that order.
        AddHandler c.MenuClick, Sub(n) menus.Add(n.Text)
        AddHandler c.SubMenuClick, Sub(i) menus.Add(i.Text)
        Dim node As New W.TreeNode With {.Text = "Vendite"}
        c.tvMenu.Nodes.Add(node)
        Raise(c.tvMenu, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
        c.lvMenu.Items.Add(New W.ListViewItem With {.Text = "Fatture"})
        c.lvMenu.Items(0).Selected = True
        Raise(c.lvMenu, "OnDoubleClick")
        Assert.Equal({"Vendite", "Fatture"}, menus)

        Dim hidden = 0
        AddHandler c.Assistant_Hide, Sub() hidden += 1
        ' The volume set before the assistant is turned on still reaches it as 35.
        c.MenuAssistantVolume = 35
        c.MenuAssistant = True
        c.Assistant_Add_Notify("Ciao")
        Assert.Equal(35, c.GetAssistant.Volume)
        Assert.Equal(1, Find(Of ListView)(c.GetAssistant, "lv").Items.Count)
        ' The assistant's own hide button clears MenuAssistant and raises Assistant_Hide once.
        CType(Field(c.GetAssistant, "btnHide"), ToolStripItem).PerformClick()
        Assert.False(c.MenuAssistant)
        Assert.Equal(1, hidden)

        Dim about As String = Nothing
        Answer("frmAbout", Sub(f)
                               about = f.Text
                               Ui.Click(f, "btnOK")
                           End Sub, Sub() CType(Field(c, "btnInfo"), ToolStripItem).PerformClick())
        Assert.Equal("Informazioni su fenlaVio.Windows.Form", about)
        Assert.Equal("Chiudere fenlaVio.Windows.Form?", Said("btn02", Sub() c.Close()))
        Assert.False(c.IsDisposed)
        Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
        Raise(c, "OnFormClosing", shutdown)
        Assert.False(shutdown.Cancel)
        ' Escape brings the same close prompt; btn01 confirms, setting DialogResult to OK and
        ' disposing the form, which is why no teardown follows.
        Assert.Equal("Chiudere fenlaVio.Windows.Form?", Said("btn01", Sub() Raise(c, "OnKeyDown", New KeyEventArgs(Keys.Escape))))
        Assert.Equal(DialogResult.OK, c.DialogResult)
        Assert.True(c.IsDisposed)
    End Sub

End Class
