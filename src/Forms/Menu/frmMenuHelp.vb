' Relays toolbar clicks and assistant events from this window to other code. Each
' window-arrangement button casts Owner to frmMenuBar and calls that form's matching click handler
' with Nothing and EventArgs.Empty, so Owner must already be a frmMenuBar. Errors from those calls
' are shown through Dialog.Show. The hide button and the embedded Assistant's events are re-raised
' as this form's own events.
Option Strict On
Option Explicit On

Imports fenlaVio.Windows.Form.MessageBox

Namespace Forms.Menu
Friend Class frmMenuHelp

    Public Event Applications_Hide()
    Private Sub btntsFormsCascade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntsFormsCascade.Click
        Try
            ' If Owner is Nothing or is not a frmMenuBar, this line throws, and the Catch shows
            ' the error instead of letting it escape the click.
            CType(Me.Owner, frmMenuBar).btnWindowCascade_Click(Nothing, EventArgs.Empty)
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btntsFormsTile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntsFormsTile.Click
        Try
            CType(Me.Owner, frmMenuBar).btnWindowTile_Click(Nothing, EventArgs.Empty)
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btntsFormsMaximize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntsFormsMaximize.Click
        Try
            CType(Me.Owner, frmMenuBar).btnWindowsMaximize_Click(Nothing, EventArgs.Empty)
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btntsFormsArrangeIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntsFormsArrangeIcon.Click
        Try
            CType(Me.Owner, frmMenuBar).btnWindowsArrangeIcon_Click(Nothing, EventArgs.Empty)
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btntsFormsCloseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntsFormsCloseAll.Click
        Try
            CType(Me.Owner, frmMenuBar).btnWindowClose_Click(Nothing, EventArgs.Empty)
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btntsFormsHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntsFormsHide.Click
        Try
            ' With no subscribers nothing happens; an exception thrown inside a subscriber's
            ' handler is caught and shown here.
            RaiseEvent Applications_Hide()
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btntsFormsAssistant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntsFormsAssistant.Click
        ' Unlike the other buttons there is no Try here, so a missing or wrong Owner makes the
        ' exception leave this handler.
        CType(Me.Owner, frmMenuBar).MenuAssistant = True
    End Sub

#Region " *** Eventi Assistant *** "
    Public Event Assistant_VoiceChange(ByVal voice As String)
    Public Event Assistant_VolumeChange(ByVal volume As Integer)
    Public Event Assistant_LogVisibleChange(ByVal visible As Boolean)
    Public Event Assistant_Hide()
    Private Sub myAssistant_Hide() Handles Assistant.Assistant_Hide
        RaiseEvent Assistant_Hide()
    End Sub
    Private Sub myAssistant_LogVisibleChange(ByVal visible As Boolean) Handles Assistant.Log_VisibleChange
        ' Visible log adds the ss strip plus 90 pixels; for example ts 25, pnlAssistant 100 and ss
        ' 22 give 237, while hidden gives 125.
        If visible Then
            Assistant.Height = Assistant.ss.Height + Assistant.ts.Height + Assistant.pnlAssistant.Height + 90
        Else
            Assistant.Height = Assistant.ts.Height + Assistant.pnlAssistant.Height
        End If
        ' The splitter is shown only with the log, and the resize is done before subscribers are
        ' told.
        SplitterAssistant.Visible = visible
        RaiseEvent Assistant_LogVisibleChange(visible)
    End Sub
    Private Sub myAssistant_VolumeChange(ByVal volume As Integer) Handles Assistant.VolumeChange
        ' Volume and voice are passed on unchanged.
        RaiseEvent Assistant_VolumeChange(volume)
    End Sub
    Private Sub myAssistant_VoiceChange(ByVal voice As String) Handles Assistant.VoiceChange
        RaiseEvent Assistant_VoiceChange(voice)
    End Sub
#End Region

End Class
End Namespace
