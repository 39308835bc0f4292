' Shows a message with an icon, a configurable set of buttons and a details box that can be
' expanded. The Buttons setter relabels the three fixed buttons, assigns their DialogResult values
' and picks the Accept and Cancel buttons. The Load handler then chooses the focused button from
' the same stored value, so Buttons has to be set before the form loads for the focus to match.
' The Icon setter swaps the picture as soon as it is assigned. The message label resizes itself
' whenever its text changes.
Imports System
Imports System.Windows.Forms
Imports System.Drawing

Namespace MessageBox
''' <summary>
''' Finestra che gestisce le visualizzazioni di messaggi
''' integrando la MessageBox classica di Windows.
''' </summary>
Partial Friend Class frmMessageBox

    'proprietà e variabili
    Private m_icon As Dialog.Icon = Dialog.Icon.Information
    ''' <summary>
    ''' Holds the value given to Buttons, which frmLoad reads again later; until Buttons is set it
    ''' is the enum default, OK.
    ''' </summary>
    Private m_buttons As System.Windows.Forms.MessageBoxButtons

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ridimensiona l'altezza
        Me.Height = 163
        ' Checked only once, at load, so details text set after the form loads does not bring the
        ' button back.
        btnInfo.Visible = txtDetails.Text.Length > 0

        'Imposta il focus sul bottone in base ai pulsanti visualizzati
        ' Select, unlike Focus, takes effect while the form is not yet visible.
        Select Case m_buttons
            ' In every case the selected button is the one the Buttons setter made the
            ' CancelButton, such as Abort, Cancel or No.
            Case System.Windows.Forms.MessageBoxButtons.AbortRetryIgnore
                btn01.Select()
            Case System.Windows.Forms.MessageBoxButtons.OK
                btn01.Select()
            Case System.Windows.Forms.MessageBoxButtons.OKCancel
                btn02.Select()
            Case System.Windows.Forms.MessageBoxButtons.RetryCancel
                btn02.Select()
            Case System.Windows.Forms.MessageBoxButtons.YesNo
                btn02.Select()
            Case System.Windows.Forms.MessageBoxButtons.YesNoCancel
                btn03.Select()
        End Select
    End Sub

    ''' <summary>
    ''' Mostra o nasconde le informazioni aggiuntive, ridimensionando la box del messaggio.
    ''' </summary>
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        ' The expanded or collapsed state is kept only in the caption, so both comparisons must
        ' match exactly the captions the other branch writes; any other caption makes a click do
        ' nothing.
        Dim strText As String = btnInfo.Text
        If strText = "&Nascondi informazioni" Then
            btnInfo.Text = "&Ulteriori informazioni"
            txtDetails.TabStop = False
            ' Same collapsed height as at load, 163.
            Me.Height = 163
            btnInfo.Image = My.Resources.expand
        ElseIf strText = "&Ulteriori informazioni" Then
            btnInfo.Text = "&Nascondi informazioni"
            txtDetails.TabStop = True
            ' Expanded height, which makes room for the details box.
            Me.Height = 330
            btnInfo.Image = My.Resources.collapse
        End If
    End Sub

    Public Property Icon() As Dialog.Icon
        Get
            Return Me.m_icon
        End Get
        Set(ByVal Value As Dialog.Icon)

            ' The picture is updated only through this setter, not from the field's initial value.
            m_icon = Value
            Select Case m_icon
                Case Dialog.Icon.Exclamation
                    imgIcon.Image = My.Resources.exclamation_32
                Case Dialog.Icon.Warning
                    imgIcon.Image = My.Resources.Warning_32
                Case Dialog.Icon.Errors
                    imgIcon.Image = My.Resources.error_32
                Case Dialog.Icon.Question
                    imgIcon.Image = My.Resources.question_32
                ' Information and any value not listed above both end up with the information
                ' picture.
                Case Else
                    imgIcon.Image = My.Resources.Information_32
            End Select
        End Set
    End Property

    Public Property Buttons() As System.Windows.Forms.MessageBoxButtons
        Get
            Return m_buttons
        End Get
        Set(ByVal Value As System.Windows.Forms.MessageBoxButtons)
            ' Any value not covered below leaves the buttons as they were, while the value is
            ' still stored and used for focus at load.
            m_buttons = Value

            Select Case m_buttons

                Case System.Windows.Forms.MessageBoxButtons.AbortRetryIgnore
                    btn01.Text = "&Termina"
                    btn01.DialogResult = System.Windows.Forms.DialogResult.Abort
                    btn01.Image = My.Resources.abort
                    btn02.Text = "&Riprova"
                    btn02.DialogResult = System.Windows.Forms.DialogResult.Retry
                    btn02.Image = My.Resources.Refresh
                    btn03.Text = "&Ignora"
                    btn03.DialogResult = System.Windows.Forms.DialogResult.Ignore
                    ' Ignore is the only visible button with no image.
                    btn03.Image = Nothing
                    ' Enter gives Retry, while Esc and closing the form give Abort.
                    Me.AcceptButton = btn02
                    Me.CancelButton = btn01
                Case System.Windows.Forms.MessageBoxButtons.OK
                    btn01.Text = "&OK"
                    btn01.DialogResult = System.Windows.Forms.DialogResult.OK
                    btn01.Image = My.Resources.OK
                    ' Buttons that are not needed are hidden, and nothing here makes them visible
                    ' again.
                    btn02.Visible = False
                    btn03.Visible = False
                    Me.AcceptButton = btn01
                    ' With one button, Enter and Esc both give OK.
                    Me.CancelButton = btn01
                Case System.Windows.Forms.MessageBoxButtons.OKCancel
                    btn01.Text = "&OK"
                    btn01.DialogResult = System.Windows.Forms.DialogResult.OK
                    btn01.Image = My.Resources.OK
                    btn02.Text = "&Annulla"
                    btn02.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    btn02.Image = My.Resources.Cancel
                    btn03.Visible = False
                    Me.AcceptButton = btn01
                    Me.CancelButton = btn02
                Case System.Windows.Forms.MessageBoxButtons.RetryCancel
                    btn01.Text = "&Riprova"
                    btn01.DialogResult = System.Windows.Forms.DialogResult.Retry
                    btn01.Image = My.Resources.Refresh
                    btn02.Text = "&Annulla"
                    btn02.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    btn02.Image = My.Resources.Cancel
                    btn03.Visible = False
                    Me.AcceptButton = btn01
                    Me.CancelButton = btn02
                Case System.Windows.Forms.MessageBoxButtons.YesNo
                    btn01.Text = "&Si"
                    btn01.DialogResult = System.Windows.Forms.DialogResult.Yes
                    btn01.Image = My.Resources.OK
                    btn02.Text = "&No"
                    btn02.DialogResult = System.Windows.Forms.DialogResult.No
                    btn02.Image = My.Resources.abort
                    btn03.Visible = False
                    Me.AcceptButton = btn01
                    Me.CancelButton = btn02
                Case System.Windows.Forms.MessageBoxButtons.YesNoCancel
                    btn01.Text = "&Si"
                    btn01.DialogResult = System.Windows.Forms.DialogResult.Yes
                    btn01.Image = My.Resources.OK
                    btn02.Text = "&No"
                    btn02.DialogResult = System.Windows.Forms.DialogResult.No
                    btn02.Image = My.Resources.abort
                    btn03.Text = "&Annulla"
                    btn03.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    btn03.Image = My.Resources.Cancel
                    Me.AcceptButton = btn01
                    ' Esc gives Cancel here, not No.
                    Me.CancelButton = btn03
            End Select
        End Set
    End Property

    Private Sub lblMessage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMessage.TextChanged

        'dimensiona l'etichetta del messaggio
        If lblMessage.Text <> String.Empty Then
            ' The text is measured with the label's current width as the wrap width, so the width
            ' has to be final before the text is set.
            Dim g As Graphics = lblMessage.CreateGraphics()
            Dim s As SizeF = g.MeasureString(lblMessage.Text, lblMessage.Font, lblMessage.Width)
            ' CInt rounds to the nearest integer, so a measured height of 47.6 becomes 48; a .5
            ' value goes to the even neighbour, so 44.5 becomes 44.
            lblMessage.Height = CInt(s.Height)
            ' The Graphics object from CreateGraphics is released right after measuring.
            g.Dispose()
        Else
            ' Empty text gets a fixed height of 30 rather than a measured one.
            lblMessage.Height = 30
        End If

    End Sub
End Class
End Namespace
