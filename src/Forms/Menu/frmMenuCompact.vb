' Main menu window of the application. Double-clicking a tree node or a list item raises MenuClick
' or SubMenuClick, and the host handles them. Child windows shown through OpenForm are tracked in
' m_ChildForm and dropped from it when they close. The cascade, tile, maximize, minimize and close
' buttons act on that list. A timer updates the clock and enables those buttons only while the
' list is non-empty. The embedded assistant control is exposed through properties, and its events
' are raised again under this form's own event names.
Imports fenlaVio.Windows.Form.Assistant
Imports fenlaVio

Namespace Forms.Menu
Public Class frmMenuCompact
    ' ------------------------------------------------------------------------------------------------------
#Region " DICHIARAZIONI "
    ''' <summary>
    ''' Holds the child windows currently open through OpenForm, in opening order. The last entry is
    ''' the one the arrange commands activate.
    ''' </summary>
    Private m_ChildForm As New List(Of System.Windows.Forms.Form)


    Public Event MenuClick(ByVal node As TreeNode)
    Public Event SubMenuClick(ByVal item As ListViewItem)
    Public Event Assistant_Hide()
    Public Event Assistant_LogVisibleChange(ByVal visible As Boolean)
    Public Event Assistant_VolumeChange(ByVal volume As Integer)
    Public Event Assistant_VoiceChange(ByVal voice As String)


    ''' <summary>
    ''' Showing or hiding the assistant also toggles its splitter, so no empty splitter is left
    ''' behind when the assistant is hidden.
    ''' </summary>
    Public Property MenuAssistant() As Boolean
        Get
            Return AssistantCtrl.Visible
        End Get
        Set(ByVal value As Boolean)
            AssistantCtrl.Visible = value
            SplitterAssistant.Visible = value
        End Set
    End Property


    Public Property MenuAssistantLog() As Boolean
        Get
            Return AssistantCtrl.btnAssistantList.Checked
        End Get
        Set(ByVal value As Boolean)
            ' Sets the toggle's checked state and also calls ListVisibleChange with the same
            ' value, so a change made from code is applied the same way as the button state.
            AssistantCtrl.btnAssistantList.Checked = value
            AssistantCtrl.ListVisibleChange(value)
        End Set
    End Property

    Public Property MenuAssistantVolume() As Integer
        Get
            Return AssistantCtrl.Volume
        End Get
        Set(ByVal value As Integer)
            AssistantCtrl.Volume = value
        End Set
    End Property

    Public Property MenuAssistantVoice() As String
        Get
            Return AssistantCtrl.Voice
        End Get
        Set(ByVal value As String)
            AssistantCtrl.Voice = value
        End Set
    End Property

    Public ReadOnly Property GetAssistant() As fenlaVio.Windows.Form.Assistant.Assistant
        Get
            Return AssistantCtrl
        End Get
    End Property

    ''' <summary>
    ''' Notifications are dropped while the assistant is hidden.
    ''' </summary>
    Public Sub Assistant_Add_Notify(ByVal text As String)
        If AssistantCtrl.Visible = True Then
            AssistantCtrl.Add_Notify(text)
        End If
    End Sub

#End Region
    ' ------------------------------------------------------------------------------------------------------
#Region " APERTURA - CHIUSURA FINESTRE "

    ''' <summary>
    ''' Two windows count as duplicates when their Text matches, and only the first match is
    ''' considered. If the user declines a second copy, the existing window is brought forward and
    ''' the new form is disposed. If the user accepts, or there is no match, the new form is shown
    ''' and tracked. Nothing happens when frm is Nothing.
    ''' </summary>
    Public Sub OpenForm(ByVal frm As System.Windows.Forms.Form, Optional ByVal Maximized As Boolean = True)
        If IsNothing(frm) = False Then
            Dim ApriForm As Boolean = True
            For Each frm_aperto As System.Windows.Forms.Form In m_ChildForm
                If frm_aperto.Text = frm.Text Then
                    If (fenlaVio.Windows.Form.MessageBox.Dialog.Show("La finestra " & frm.Text & " è già aperta, si desidera aprirne un'altra?", "Finestra presente...", MessageBoxButtons.YesNo, fenlaVio.Windows.Form.MessageBox.Dialog.Icon.Question) = System.Windows.Forms.DialogResult.No) Then
                        ApriForm = False
                        frm_aperto.Focus()
                        frm_aperto.Activate()
                        If (frm_aperto.WindowState = FormWindowState.Minimized) Then
                            ' A minimized existing window is restored as maximized, not to its
                            ' previous state.
                            frm_aperto.WindowState = FormWindowState.Maximized
                        End If
                    End If
                    Exit For
                End If
            Next
            If ApriForm = True Then
                ' The child gets a reference to this menu form through its Tag.
                frm.Tag = Me
                If Maximized = True Then
                    frm.WindowState = System.Windows.Forms.FormWindowState.Maximized
                Else
                    frm.WindowState = System.Windows.Forms.FormWindowState.Normal
                End If
                frm.Show()
                m_ChildForm.Add(frm)
                ' Without this handler the closed form would stay in m_ChildForm. The arrange
                ' buttons would then stay enabled and act on a closed form.
                AddHandler frm.FormClosed, AddressOf ChildForm_FormClosed
            Else
                frm.Dispose()
            End If
        End If
    End Sub

    ' Rimuovo la finestra chiusa dall'elenco delle finestre aperte
    Private Sub ChildForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        m_ChildForm.Remove(CType(sender, System.Windows.Forms.Form))
    End Sub

#End Region
    ' ------------------------------------------------------------------------------------------------------ 
#Region " EVENTI "

    ''' <summary>
    ''' Any exception escaping Init is reported in a dialog instead of aborting the load.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Init()
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only a close started by the user asks for confirmation; a close for any other reason, such
    ''' as a shutdown or the application's exit, goes ahead.
    ''' </summary>
    Private Sub frm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            If fenlaVio.Windows.Form.MessageBox.Dialog.Show("Chiudere " & My.Application.Info.Title & "?", "Chiusura...", MessageBoxButtons.YesNo, fenlaVio.Windows.Form.MessageBox.Dialog.Icon.Question) = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            Else
                ' Unlike Assistant_Add_Notify, this call does not check whether the assistant is
                ' visible.
                AssistantCtrl.Add_Notify("Grazie, a presto.")
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                e.Cancel = False
                Exit Sub
            End If
        Else
            e.Cancel = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Escape goes through Close, so it gets the same confirmation as the window's close button.
    ''' </summary>
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Chiude la finestra se viene premuto il tasto ESC, chiedendo conferma come la X
                Me.Close()
        End Select
    End Sub

#End Region
    ' ------------------------------------------------------------------------------------------------------
#Region " FUNZIONI PRIVATE "

    Private Sub Init()
        Try
            Me.Cursor = Cursors.WaitCursor
            lblVersion.Text = "Ver. " & My.Application.Info.Version.ToString
            ' The tick handler is called directly so the clock and the window-button states are
            ' correct before the timer first fires.
            tmrDate_Tick(tmrDate, EventArgs.Empty)
            Me.Text = My.Application.Info.Title & " ver. " & My.Application.Info.Version.ToString
            btnInfo.Text = "&Informazioni su " & My.Application.Info.AssemblyName
            Me.Show()
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            ' The status text is set in Finally, so it reads "Pronto" even when initialization
            ' failed.
            Me.lblAction.Text = "Pronto"
        End Try
    End Sub

#End Region
    ' ------------------------------------------------------------------------------------------------------
#Region " EVENTI GENERICI "

    ' Mostro le informazioni sulla compilazione
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        fenlaVio.Windows.Form.About.Dialog.Show(0)
    End Sub

    ' Apro il sito internet della compilazione
    Private Sub btnWebPLAN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btnWebPLAN.LinkClicked
        Try
            fenlaVio.Net.Url.Open("http://www.vendor.example", True)
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    ' Mostro la data e ora attuale
    Private Sub tmrDate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDate.Tick
        Me.lblDate.Text = Now.ToLongTimeString & " di " & Now.ToLongDateString
        ' With no child windows open, every arrange button is disabled. The state is refreshed
        ' only on each timer tick.
        btnWindowCascade.Enabled = m_ChildForm.Count > 0
        btnWindowTile.Enabled = m_ChildForm.Count > 0
        btnWindowsMaximize.Enabled = m_ChildForm.Count > 0
        btnWindowsArrangeIcon.Enabled = m_ChildForm.Count > 0
        btnWindowClose.Enabled = m_ChildForm.Count > 0
    End Sub

    ' Gestisco il click di una voce del menù
    Private Sub lvMenu_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMenu.DoubleClick
        ' Only the first selected item is passed on. A double-click with no selection raises
        ' nothing.
        If Me.lvMenu.SelectedItems.Count > 0 Then
            RaiseEvent SubMenuClick(Me.lvMenu.SelectedItems(0))
        End If
    End Sub

    ' Gestisco il click di una voce dell'albero del menù
    Private Sub tvMenu_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvMenu.NodeMouseDoubleClick
        RaiseEvent MenuClick(e.Node)
    End Sub

    ' Raise dell'evento Assistant_Hide dell'assistente
    Private Sub myAssistant_Hide() Handles AssistantCtrl.Assistant_Hide
        ' The assistant is hidden here before the event is raised, so listeners already see
        ' MenuAssistant as False.
        MenuAssistant = False
        RaiseEvent Assistant_Hide()
    End Sub

    ' Raise dell'evento Assistant_LogVisibleChange dell'assistente
    Private Sub myAssistant_LogVisibleChange(ByVal visible As Boolean) Handles AssistantCtrl.Log_VisibleChange
        RaiseEvent Assistant_LogVisibleChange(visible)
    End Sub

    ' Raise dell'evento Assistant_VolumeChange dell'assistente
    Private Sub myAssistant_VolumeChange(ByVal volume As Integer) Handles AssistantCtrl.VolumeChange
        RaiseEvent Assistant_VolumeChange(volume)
    End Sub

    ' Raise dell'evento Assistant_VoiceChange dell'assistente
    Private Sub myAssistant_VoiceChange(ByVal voice As String) Handles AssistantCtrl.VoiceChange
        RaiseEvent Assistant_VoiceChange(voice)
    End Sub


    ''' <summary>
    ''' Each window is restored to Normal and sized to 60% of the working area. Each one is offset
    ''' 20 pixels right and down from the previous one. For example, a 1920×1040 working area gives
    ''' 1152×624 windows at (0,0), (20,20) and (40,40).
    ''' </summary>
    Friend Sub btnWindowCascade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWindowCascade.Click
        Dim point As Point = New Point(0, 0)

        Dim Largezza As Integer = CInt(Math.Floor(My.Computer.Screen.WorkingArea.Width * 0.6))
        Dim Altezza As Integer = CInt(Math.Floor(My.Computer.Screen.WorkingArea.Height * 0.6))

        For Each f As System.Windows.Forms.Form In m_ChildForm
            f.WindowState = FormWindowState.Normal
            f.Location = point
            f.Size = New System.Drawing.Size(Largezza, Altezza)
            point.X += 20
            point.Y += 20
        Next
        If m_ChildForm.Count > 0 Then
            m_ChildForm.Item(m_ChildForm.Count - 1).Activate()
        End If
    End Sub

    ''' <summary>
    ''' Windows are stacked vertically at full working-area width, each with the height floored from
    ''' the height divided by the count. For example, 1000 pixels and 3 windows gives 333-pixel
    ''' windows at Y 0, 333 and 666, leaving 1 pixel unused. The count check comes first because the
    ''' division needs a count above zero.
    ''' </summary>
    Friend Sub btnWindowTile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWindowTile.Click
        If m_ChildForm.Count > 0 Then
            Dim point As Point = New Point(0, 0)
            Dim Largezza As Integer = My.Computer.Screen.WorkingArea.Width
            Dim Altezza As Integer = CInt(Math.Floor(My.Computer.Screen.WorkingArea.Height / m_ChildForm.Count))

            For Each f As System.Windows.Forms.Form In m_ChildForm
                f.WindowState = FormWindowState.Normal
                f.Location = point
                f.Size = New System.Drawing.Size(Largezza, Altezza)
                point.Y += Altezza
            Next
            ' Activating the last-opened window puts it in front after rearranging.
            m_ChildForm.Item(m_ChildForm.Count - 1).Activate()
        End If
    End Sub

    Friend Sub btnWindowsMaximize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWindowsMaximize.Click
        Dim Form As System.Windows.Forms.Form
        For Each Form In m_ChildForm
            Form.WindowState = FormWindowState.Maximized
        Next
        If m_ChildForm.Count > 0 Then
            m_ChildForm.Item(m_ChildForm.Count - 1).Activate()
        End If
    End Sub

    ''' <summary>
    ''' Every tracked window is minimized, and none is activated afterwards.
    ''' </summary>
    Friend Sub btnWindowsArrangeIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWindowsArrangeIcon.Click
        Dim Form As System.Windows.Forms.Form
        For Each Form In m_ChildForm
            Form.WindowState = FormWindowState.Minimized
        Next
    End Sub

    Friend Sub btnWindowClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWindowClose.Click
        ' The loop runs from the end because each successful Close triggers ChildForm_FormClosed,
        ' which removes that form from m_ChildForm. Counting down means the removals never shift
        ' the indices still to be visited. A window whose closing is cancelled simply stays in the
        ' list.
        For i As Int16 = m_ChildForm.Count - 1 To 0 Step -1
            m_ChildForm.Item(i).Close()
        Next
    End Sub

#End Region

End Class
End Namespace
