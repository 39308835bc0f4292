''' <summary>
''' Slides the given form up from below the bottom-right corner of the working area. If asked,
''' it holds there 3 seconds, slides back down and then disposes the form.
''' </summary>
Friend Class PopUpForm

#Region " CAMPI "

    Protected m_frm As System.Windows.Forms.Form
    Protected m_X As Integer
    Protected m_Y As Integer

    ' Visibilita'
    Protected WithEvents m_timerRise As Timer
    Protected WithEvents m_timerFall As Timer

    ' Tempo di ritenzione
    Protected WithEvents m_timerHold As Timer
    Private m_Close As Boolean

#End Region

#Region " COSTRUTTORE "

    Public Sub New(ByRef frm As System.Windows.Forms.Form, ByVal Close As Boolean)
        m_X = 0
        m_Y = 0
        m_frm = frm
        m_timerRise = New Timer()
        m_timerRise.Interval = 10
        m_timerFall = New Timer()
        m_timerFall.Interval = 10
        m_timerHold = New Timer()
        m_timerHold.Interval = 3000
        m_Close = Close
    End Sub

#End Region

#Region " METODI "

    Public Sub Show()
        ' The working area's right and bottom edges are those the form is placed against.
        m_X = Screen.GetWorkingArea(m_frm).Right
        m_Y = Screen.GetWorkingArea(m_frm).Bottom

        ' The form starts right-aligned just below the bottom edge, out of view, and rises
        ' from there; a manual start position keeps showing it from moving it elsewhere.
        m_frm.StartPosition = FormStartPosition.Manual
        m_frm.Location = New System.Drawing.Point(m_X - m_frm.Width, m_Y)

        ' The timers run on the caller's message loop, once the shown form has joined it; the
        ' form is disposed at the end of the slide-down.
        m_frm.Show()
        m_timerRise.Enabled = True

    End Sub

#End Region

#Region " EVENTI "

    Private Sub m_timerRise_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timerRise.Tick
        Dim locY As Integer = m_frm.Location.Y

        m_frm.Refresh()
        ' Moves up 8 px every 10 ms until fully raised. With a height of 100 this takes 13
        ' moves and ends 4 px higher than the exact edge.
        If locY > m_Y - m_frm.Height Then
            m_frm.Location = New System.Drawing.Point(m_X - m_frm.Width, locY - 8)
        Else
            m_timerRise.Stop()
            m_timerRise.Enabled = False
            ' Without auto-close the form stays up until the caller closes it.
            If m_Close = True Then
                m_timerHold.Start()
                m_timerHold.Enabled = True
            End If
        End If
    End Sub

    Private Sub m_timerHold_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timerHold.Tick
        m_timerFall.Start()
        m_timerFall.Enabled = True
    End Sub

    Private Sub m_timerFall_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timerFall.Tick
        Dim locY As Integer

        ' Stops the hold timer on the first slide-down tick, so the slide-down starts only
        ' once.
        m_timerHold.Stop()
        m_timerHold.Enabled = False
        locY = m_frm.Location.Y

        m_frm.Refresh()

        If locY < m_Y Then
            m_frm.Location = New System.Drawing.Point(m_X - m_frm.Width, locY + 8)
        Else
            m_timerFall.Stop()
            m_timerFall.Enabled = False
            m_frm.Dispose()
        End If
    End Sub

#End Region

End Class
