Imports W = fenlaVio.Windows.Form

Public Class DialogTests

    <Fact>
    Public Sub MultiChooseDialogReturnsTheClickedButtonWithItsValue()
        ' Each AddItem adds a toolbar button to the dialog, with a text, an optional value and a
        ' description.
        Dim d As New W.MultiChooseDialog.Dialog("Titolo", "Scegli")
        d.AddItem("Primo", "Il primo")
        d.AddItem("Secondo", "B", "Il secondo")
        ' An item with no value, or an empty one, takes its zero-based position as value: the
        ' first gets 0 and the third gets 2, while the second keeps its own value B.
        d.AddItem("Terzo", "", True, "Il terzo")
        Dim texts As String = Nothing, cancel As Boolean
        ' Reads the buttons the form built and whether Cancel shows, then raises the toolbar's
        ' item click for the second button; Show returns the clicked button.
        Dim chosen = Answer("frmMultiChooseDialog",
            Sub(f)
                Dim ts = Find(Of ToolStrip)(f, "ts")
                texts = String.Join("|", ts.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text & "=" & CType(i, W.ToolStripButton).Value))
                cancel = Find(Of Control)(f, "btnCancel").Visible
                Raise(ts, "OnItemClicked", New ToolStripItemClickedEventArgs(ts.Items(1)))
            End Sub, Function() d.Show())
        Assert.Equal("Primo=0|Secondo=B|Terzo=2", texts)
        Assert.True(cancel)
        Assert.Equal("Secondo", chosen.Text)
        Assert.Equal("B", CType(chosen, W.ToolStripButton).Value)
    End Sub

    <Fact>
    Public Sub MultiChooseDialogWithForceChooseHidesCancelAndCancelReturnsABlankButton()
        ' The third argument forces a choice, which hides Cancel.
        Dim forced As New W.MultiChooseDialog.Dialog("Titolo", "Scegli", True)
        forced.AddItem("Primo", "Il primo")
        Dim visible = True
        Answer("frmMultiChooseDialog", Sub(f)
                                           visible = Find(Of Control)(f, "btnCancel").Visible
                                           Dim ts = Find(Of ToolStrip)(f, "ts")
                                           Raise(ts, "OnItemClicked", New ToolStripItemClickedEventArgs(ts.Items(0)))
                                       End Sub, Function() forced.Show())
        Assert.False(visible)

        Dim d As New W.MultiChooseDialog.Dialog("Titolo", "Scegli")
        d.AddItem("Primo", "Il primo")
        ' Cancelling returns a button with empty text and empty value, not Nothing, so callers can
        ' read both directly.
        Dim chosen = Answer("frmMultiChooseDialog", Sub(f) Ui.Click(f, "btnCancel"), Function() d.Show())
        Assert.True(String.IsNullOrEmpty(chosen.Text))
        Assert.Equal("", CType(chosen, W.ToolStripButton).Value)
    End Sub

    <Fact>
    Public Sub MultiChooseDialogShownAgainReturnsABlankButtonOnCancel()
        Dim d As New W.MultiChooseDialog.Dialog("Titolo", "Scegli")
        d.AddItem("Primo", "Il primo")
        Answer("frmMultiChooseDialog", Sub(f)
                                           Dim ts = Find(Of ToolStrip)(f, "ts")
                                           Raise(ts, "OnItemClicked", New ToolStripItemClickedEventArgs(ts.Items(0)))
                                       End Sub, Function() d.Show())
        ' After a first pick the items are cleared and replaced; cancelling the second showing
        ' must not return the earlier pick.
        d.Clear()
        d.AddItem("Secondo", "Il secondo")
        Dim chosen = Answer("frmMultiChooseDialog", Sub(f) Ui.Click(f, "btnCancel"), Function() d.Show())
        Assert.True(String.IsNullOrEmpty(chosen.Text))
    End Sub

    <Fact>
    Public Sub ProgressDialogAdvancesNeverPastCountAndRestarts()
        ' The count of 2 is the bar's maximum; the Delete type gives the form a picture.
        Dim d As New W.ProgressDialog.Dialog("Cancellazione", 2, W.ProgressDialog.Dialog.ProgressDialogType.Delete)
        d.Show()
        Dim f = Application.OpenForms.Cast(Of Form).Last(Function(o) o.GetType().Name = "frmProgressDialog")
        Dim bar = Find(Of ProgressBar)(f, "pb")
        Assert.Equal("Cancellazione", f.Text)
        Assert.NotNull(Find(Of PictureBox)(f, "imgBox").Image)
        ' Three items against a count of two: the label follows the last item but the bar stops at
        ' 2.
        d.SetNextItem("a.txt")
        d.SetNextItem("b.txt")
        d.SetNextItem("c.txt")
        Assert.Equal("c.txt", Find(Of Control)(f, "lblCurrent").Text)
        Assert.Equal(2, bar.Value)
        ' Close only hides the form, so the same form is reused by Show and has to be disposed at
        ' the end.
        d.Close()
        Assert.False(f.Visible)
        ' Show(False) keeps the progress reached; Show(True) restarts it from 0.
        d.Show(False)
        Assert.Equal(2, bar.Value)
        d.Show(True)
        Assert.Equal(0, bar.Value)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub InitLoadShowsTheSplashThenTheFormModally()
        Dim init As New W.Forms.Menu.frmInitMain
        Dim main As New System.Windows.Forms.Form With {.Name = "principale"}
        Dim title As String = Nothing, copyright As String = Nothing, shownAfterSplash As Boolean
        ' Polls every 20 ms to capture the splash labels while the splash is open; title stays
        ' Nothing until then.
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               Dim s = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.GetType().Name = "frmSplashScreen")
                               If s IsNot Nothing AndAlso title Is Nothing Then
                                   title = Find(Of Control)(s, "lblApplicationTitle").Text
                                   copyright = Find(Of Control)(s, "lblCopyright").Text
                               End If
                           End Sub
        t.Start()
        ' Runs when the main form is shown and records whether the splash had been seen and was
        ' already gone, which proves the order splash first, form second.
        Answer("Form", Sub(f)
                           shownAfterSplash = title IsNot Nothing AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(o) o.GetType().Name = "frmSplashScreen")
                           f.Close()
                       End Sub, Sub() init.InitLoad(main))
        t.Dispose()
        Assert.Equal("fenlaVio.Windows.Form", title)
        Assert.StartsWith("Copyright", copyright)
        Assert.True(shownAfterSplash)
        Assert.True(init.IsDisposed)
    End Sub

    <Fact>
    Public Sub PopUpSlidesUpAtTheBottomRightAndClosesAfterThreeSeconds()
        Dim frm As New System.Windows.Forms.Form With {.Width = 200, .Height = 100}
        ' Working area of the screen the form would appear on; the popup must end at its bottom
        ' right corner.
        Dim area = Screen.GetWorkingArea(frm)
        Dim raised, onCaller As Boolean
        Dim started = Now
        Call New W.PopUp().Show(frm, True)
        ' Each poll records whether the form reached its final place while visible and whether it
        ' was visible without needing Invoke from the test's thread; polling ends once the form is
        ' disposed, with a limit of 15.
        Assert.True(WaitFor(Function()
                                raised = raised OrElse (frm.Visible AndAlso frm.Top <= area.Height - frm.Height AndAlso frm.Left = area.Width - frm.Width)
                                onCaller = onCaller OrElse (frm.Visible AndAlso Not frm.InvokeRequired)
                                Return frm.IsDisposed
                            End Function, 15))
        Assert.True(raised)
        Assert.True(onCaller)
        ' Closing must come at least three seconds after the call.
        Assert.True((Now - started).TotalSeconds >= 3)
    End Sub

End Class
