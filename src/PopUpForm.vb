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
    Protected WithEvents m_timer1 As Timer
    Protected WithEvents m_timer2 As Timer

    ' Tempo di ritenzione
    Protected WithEvents m_timer3 As Timer
    Private m_Close As Boolean

#End Region

#Region " COSTRUTTORE "

    Public Sub New(ByRef frm As System.Windows.Forms.Form, ByVal Close As Boolean)
        m_X = 0
        m_Y = 0
        m_frm = frm
        m_timer1 = New Timer()
        m_timer1.Interval = 10
        m_timer2 = New Timer()
        m_timer2.Interval = 10
        m_timer3 = New Timer()
        m_timer3.Interval = 3000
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
        m_timer1.Enabled = True

    End Sub

#End Region

#Region " EVENTI "

    Private Sub m_timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timer1.Tick
        Dim locY As Integer = m_frm.Location.Y

        m_frm.Refresh()
        ' Moves up 8 px every 10 ms until fully raised. With a height of 100 this takes 13
        ' moves and ends 4 px higher than the exact edge.
        If locY > m_Y - m_frm.Height Then
            m_frm.Location = New System.Drawing.Point(m_X - m_frm.Width, locY - 8)
        Else
            m_timer1.Stop()
            m_timer1.Enabled = False
            ' Without auto-close the form stays up until the caller closes it.
            If m_Close = True Then
                m_timer3.Start()
                m_timer3.Enabled = True
            End If
        End If
    End Sub

    Private Sub m_timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timer3.Tick
        m_timer2.Start()
        m_timer2.Enabled = True
    End Sub

    Private Sub m_timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timer2.Tick
        Dim locY As Integer

        ' Stops the hold timer on the first slide-down tick, so the slide-down starts only
        ' once.
        m_timer3.Stop()
        m_timer3.Enabled = False
        locY = m_frm.Location.Y

        m_frm.Refresh()

        If locY < m_Y Then
            m_frm.Location = New System.Drawing.Point(m_X - m_frm.Width, locY + 8)
        Else
            m_timer2.Stop()
            m_timer2.Enabled = False
            m_frm.Dispose()
        End If
    End Sub

#End Region

End Class
