' Settings form that shares the assistant's SpeechSynthesizer, so each change here acts directly
' on the assistant's speech. The constructor fills a combo box with the installed voices and sets
' the track bar from the current volume. The Set button applies the chosen voice, and moving the
' track bar changes the volume at once.
Imports System.Speech.Synthesis
Imports fenlaVio.Windows.Form.MessageBox

Namespace Assistant
Friend Class frmAssistantOptions

#Region "Declarations"
    Private m_Speech As SpeechSynthesizer
#End Region

    Public Sub New(ByVal assistant As Assistant)
        ' This must be called in order to initialize all of the controls on the form.
        InitializeComponent()

        ' The synthesizer is shared, not copied, so it must be taken before the fill and the
        ' volume read below.
        Me.m_Speech = assistant.m_Speech
        Me.cmbInstalledVoice_Fill()

        Me.tbVoice.Value = Me.m_Speech.Volume
    End Sub

#Region "cmbInstalledVoice"
    Private Sub cmbInstalledVoice_Fill()
        Try
            For Each installedVoice As InstalledVoice In Me.m_Speech.GetInstalledVoices
                Me.cmbInstalledVoice.Items.Add(installedVoice.VoiceInfo.Name)
            Next
            ControlUtility.ComboBox.FindByText(Me.cmbInstalledVoice, Me.m_Speech.Voice.Name)
        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            ' In Finally, so the button is disabled whenever the list is empty, even after the
            ' fill fails.
            Me.btnSetVoice.Enabled = Me.cmbInstalledVoice.Items.Count > 0
        End Try
    End Sub
    Private Sub btnSetVoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVoice.Click
        Try
            ' Any failure, such as no item being selected, is caught and shown in a dialog.
            Me.m_Speech.SelectVoice(CStr(Me.cmbInstalledVoice.SelectedItem))
            Dialog.Show("Voce impostata con successo.", "Impostazione voce...", MessageBoxButtons.OK, Dialog.Icon.Information)
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub
#End Region

#Region "tbVoice"
    Private Sub tbVoice_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVoice.ValueChanged
        Me.m_Speech.Volume = Me.tbVoice.Value
    End Sub
    Private Sub btnVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolume.Click
        ' Speak blocks until the phrase is spoken.
        Me.m_Speech.Speak("Prova volume")
    End Sub
#End Region

End Class
End Namespace
