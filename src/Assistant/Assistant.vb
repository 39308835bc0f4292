Imports System.Speech.Synthesis

Namespace Assistant
''' <summary>
''' Assistente virtuale via codice.
''' </summary>
''' <remarks>Un delegate per ciascuna impostazione.</remarks>
Public Class Assistant

#Region "Declaration"

    Public Event Assistant_Hide()               'Delegate pulsante Hide.
    Public Event Log_VisibleChange(ByVal visible As Boolean)     'Visibilità List View e Log Panel.
    Public Event VolumeChange(volume As Integer)    'Volume del speaker
    Public Event VoiceChange(voice As String)       ' Voce del speaker
    Friend WithEvents m_Speech As SpeechSynthesizer 'Oggetto di sintesi vocale.

#End Region

#Region "Code"

    Public Sub New()
        m_Speech = New SpeechSynthesizer
        InitializeComponent()

        RaiseEvent VoiceChange(m_Speech.Voice.Name)

    End Sub

    ''' <summary>
    ''' Imposta il volume di dettatura.
    ''' </summary>
    ''' <returns>Il volume.</returns>
    ''' <value>Un intero da 0 a 100.</value>
    Public Property Volume As Integer
        Get
            Return m_Speech.Volume
        End Get
        Set(ByVal value As Integer)
            ' Negative values are ignored. SpeechSynthesizer accepts only 0 to 100.
            If value >= 0 Then
                m_Speech.Volume = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Imposta la voce del assistente basandosi su quelle accessibili dal sistema.
    ''' </summary>
    Public Property Voice As String
        Get
            Return m_Speech.Voice.Name
        End Get
        Set(ByVal value As String)
            Try
                ' SelectVoice throws for a name that is not installed or enabled. The error is
                ' swallowed, and the current voice is kept.
                m_Speech.SelectVoice(value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Individua la visibilità del comando List.
    ''' </summary>
    Public Property List As Boolean
        Get
            Return btnAssistantList.Checked
        End Get
        Set(ByVal value As Boolean)
            btnAssistantList.Checked = value
            ' Setting Checked from code does not raise Click, so the handler is called directly to
            ' apply the list visibility and raise Log_VisibleChange.
            btnAssistantList_Click(btnAssistantList, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Aggiunge una notifica nella lista delle azioni dell'utente.
    ''' </summary>
    ''' <param name="text">La notifica da aggiungere.</param>
    Public Sub Add_Notify(ByVal text As String)
        Try
            Dim item As New ListViewItem
            item.Text = Now.ToLongTimeString
            item.SubItems.Add(text)
            item.ToolTipText = text

            ' Inserting at index 0 keeps the newest notification on top.
            lv.Items.Insert(0, item)
            If Visible Then
                ' Speak is synchronous and blocks this thread until the text has been read aloud.
                ' A hidden control still logs notifications but stays silent.
                m_Speech.Speak(text)
            End If
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            ' This runs in Finally so the count label follows the list even when adding or
            ' speaking fails.
            lblItemCount_Fill()
        End Try
    End Sub

    Private Sub lblItemCount_Fill()
        lblItemCount.Text = "Notifiche: " & lv.Items.Count
    End Sub

#End Region

#Region "Event"

    ''' <summary>
    ''' Gestisce il ridimensionamento e mantiene la riga abbastanza larga nella visualizzazione ListView.
    ''' </summary>
    Private Sub Assistant_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Leaves 20 pixels beside the time column, e.g. 264 - 45 - 20 = 199.
        ColumnHeader2.Width = lv.Width - ColumnHeader1.Width - 20
    End Sub

    ''' <summary>
    ''' Visiona gli elementi
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Try
            If lv.SelectedItems.Count = 0 Then
                fenlaVio.Windows.Form.MessageBox.Dialog.Show("Nessuna riga selezionata.", "Nessuna riga selezionata.", MessageBoxButtons.OK, fenlaVio.Windows.Form.MessageBox.Dialog.Icon.Errors)
            Else
                ' With MultiSelect off, at most one row is selected.
                Dim vItemFrm As New frmAssistantItemView(lv.SelectedItems(0))
                vItemFrm.ShowDialog()
                vItemFrm.Dispose()
                vItemFrm = Nothing
            End If
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Pulisce gli elementi nel menù.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try
            If fenlaVio.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", "Svuota elenco...", MessageBoxButtons.YesNo, fenlaVio.Windows.Form.MessageBox.Dialog.Icon.Question) = DialogResult.Yes Then
                lv.Items.Clear()
                lblItemCount_Fill()
            End If
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Apre la finestra delle opzioni.
    ''' </summary>
    Private Sub btnAssistantOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssistantOption.Click
        Try
            Dim o As New frmAssistantOptions(Me)
            o.ShowDialog()
            o.Dispose()
            o = Nothing
            ' This is raised after the options dialog closes, whether or not the volume changed.
            RaiseEvent VolumeChange(m_Speech.Volume)
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Gestisce la visibilità della lista.
    ''' </summary>
    Friend Sub btnAssistantList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssistantList.Click
        ListVisibleChange(btnAssistantList.Checked)
    End Sub

    ''' <summary>
    ''' Nasconde l'intero controllo mediante RaiseEvent che interviene con il WYSIWYG.
    ''' </summary>
    Private Sub btnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHide.Click
        ' The control does not hide itself; the subscriber decides.
        RaiseEvent Assistant_Hide()
    End Sub

    ''' <summary>
    ''' Gestisce la visibilità della lista e evento Log_VisibleChange.
    ''' </summary>
    Friend Sub ListVisibleChange(ByVal value As Boolean)
        ' Only the assistant panel and toolbar stay visible when the list is off.
        lv.Visible = value
        ss.Visible = value
        SplitterLog.Visible = value
        RaiseEvent Log_VisibleChange(value)
    End Sub

    ''' <summary>
    ''' The synthesizer's voice change is forwarded as the voice name, so a successful Voice
    ''' assignment reaches subscribers.
    ''' </summary>
    Private Sub m_Speech_VoiceChange(ByVal sender As Object, ByVal e As System.Speech.Synthesis.VoiceChangeEventArgs) Handles m_Speech.VoiceChange
        RaiseEvent VoiceChange(m_Speech.Voice.Name)
    End Sub

#End Region

End Class
End Namespace
