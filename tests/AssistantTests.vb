Imports fenlaVio.Windows.Form.Assistant

Public Class AssistantTests

    ''' <summary>
    ''' Joins the second column of every row with "|", top row first. The first column holds the
    ''' time, as the next test shows, so this reads only the notification texts.
    ''' </summary>
    Private Shared Function Rows(a As Assistant) As String
        Return String.Join("|", Find(Of ListView)(a, "lv").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Function

    ''' <summary>
    ''' Fetches a member of the Assistant by its field name through Field and casts it, so that menu
    ''' buttons and labels can be clicked or read directly.
    ''' </summary>
    Private Shared Function Menu(a As Assistant, name As String) As ToolStripItem
        Return CType(Field(a, name), ToolStripItem)
    End Function

    <Fact>
    Public Sub AddNotifyPutsTheNewestFirstAndCountsThem()
        Dim a As New Assistant
        a.Add_Notify("Primo")
        a.Add_Notify("Secondo")
        Assert.Equal("Secondo|Primo", Rows(a))
        ' The new row's first column is the time it was added, in long time format, compared
        ' ordinally with the clock when the assertion runs.
        Assert.Equal(Now.ToLongTimeString(), Find(Of ListView)(a, "lv").Items(0).Text, StringComparer.Ordinal)
        Assert.Equal("Notifiche: 2", CType(Field(a, "lblItemCount"), ToolStripItem).Text)
    End Sub

    <Fact>
    Public Sub ViewShowsTheSelectedRowAndClearAsksFirst()
        Dim a As New Assistant
        Dim host = Ui.Host(a)
        Dim said As String = Nothing
        ' Handles the frmMessageBox that act brings up: it records the lblMessage text, then
        ' clicks the given button (btn01 or btn02).
        Dim respond = Sub(button As String, act As Action)
                         Answer("frmMessageBox", Sub(f)
                                                     said = Find(Of Control)(f, "lblMessage").Text
                                                     Ui.Click(f, button)
                                                 End Sub, act)
                     End Sub
        ' With no row selected, View answers with a message box, whose text is checked below.
        respond("btn01", Sub() Menu(a, "btnView").PerformClick())
        Assert.Equal("Nessuna riga selezionata.", said)

        a.Add_Notify("Backup completato alle 12")
        Find(Of ListView)(a, "lv").Items(0).Selected = True
        Dim shown As String = Nothing
        Answer("frmAssistantItemView", Sub(f)
                                           Dim text = Find(Of System.Windows.Forms.TextBox)(f, "txtText")
                                           shown = Find(Of Control)(f, "lblTime").Text & "|" & text.Text & "|" & text.ReadOnly
                                           Ui.Click(f, "btnOK")
                                       End Sub, Sub() Menu(a, "btnView").PerformClick())
        Assert.Equal(Find(Of ListView)(a, "lv").Items(0).Text & "|Backup completato alle 12|True", shown)

        ' btn02 turns down "Sei sicuro?", so the row survives; the btn01 answer after it confirms
        ' and empties the list.
        respond("btn02", Sub() Menu(a, "btnClear").PerformClick())
        Assert.Equal("Sei sicuro?", said)
        Assert.Equal("Backup completato alle 12", Rows(a))
        respond("btn01", Sub() Menu(a, "btnClear").PerformClick())
        Assert.Equal("", Rows(a))
        host.Dispose()
    End Sub

    <Fact>
    Public Sub ClearingTheListCountsItAgain()
        Dim a As New Assistant
        a.Add_Notify("Primo")
        a.Add_Notify("Secondo")
        ' Confirming the clear with btn01 must also reset the counter, from "Notifiche: 2" to
        ' "Notifiche: 0".
        Said("btn01", Sub() Menu(a, "btnClear").PerformClick())
        Assert.Equal("Notifiche: 0", Menu(a, "lblItemCount").Text)
    End Sub

    <Fact>
    Public Sub OptionsSetTheVoiceAndTheVolume()
        Dim a As New Assistant With {.Volume = 40}
        Dim voices As String = Nothing, volumes As New List(Of Integer), changed As New List(Of String)
        ' Volume 40 was set in the initializer before this handler was attached, so only the
        ' dialog's change to 70 is recorded.
        AddHandler a.VolumeChange, Sub(v) volumes.Add(v)
        AddHandler a.VoiceChange, Sub(v) changed.Add(v)
        Answer("frmAssistantOptions",
            Sub(f)
                Dim combo = Find(Of System.Windows.Forms.ComboBox)(f, "cmbInstalledVoice")
                voices = String.Join("|", combo.Items.Cast(Of String)) & "|" & combo.Text & "|" & Find(Of TrackBar)(f, "tbVoice").Value
                combo.SelectedIndex = 1
                ' Set Voice brings up a message box, answered here with btn01; afterwards a.Voice
                ' and exactly one VoiceChange carry the second voice.
                Answer("frmMessageBox", Sub(m) Ui.Click(m, "btn01"), Sub() Ui.Click(f, "btnSetVoice"))
                Find(Of TrackBar)(f, "tbVoice").Value = 70
                f.Close()
            End Sub, Sub() Menu(a, "btnAssistantOption").PerformClick())
        Assert.Equal("Voce italiana femminile|Voce italiana maschile|Voce italiana femminile|40", voices)
        Assert.Equal("Voce italiana maschile", a.Voice)
        Assert.Equal({"Voce italiana maschile"}, changed)
        Assert.Equal({70}, volumes)
    End Sub

    <Fact>
    Public Sub ListHideVoiceAndVolumeReachTheirTargets()
        Dim a As New Assistant
        Dim logs As New List(Of Boolean), hidden = 0
        AddHandler a.Log_VisibleChange, Sub(v) logs.Add(v)
        AddHandler a.Assistant_Hide, Sub() hidden += 1
        ' The Assistant is hosted on a form because a control reports Visible as True only while
        ' its parents are shown too.
        Dim f = Host(a)
        Try
            a.List = False
            Assert.False(Find(Of ListView)(a, "lv").Visible)
            a.List = True
            Assert.True(Find(Of ListView)(a, "lv").Visible)
            Assert.Equal({False, True}, logs)
            Menu(a, "btnHide").PerformClick()
            Assert.Equal(1, hidden)
        Finally
            f.Dispose()
        End Try
        a.Volume = 30
        ' -5 is rejected: the volume stays 30 and no exception reaches the test. The unknown voice
        ' name below likewise leaves the voice as it was.
        a.Volume = -5
        Assert.Equal(30, a.Volume)
        a.Voice = "Voce italiana maschile"
        a.Voice = "Voce sconosciuta"
        Assert.Equal("Voce italiana maschile", a.Voice)
    End Sub

End Class
