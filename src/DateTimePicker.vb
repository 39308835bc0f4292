''' <summary>
''' DateTimePicker subclass that uses one settable background color while focused and another after
''' focus leaves. The Enter and Leave handlers assign BackColor outright, so any BackColor set
''' elsewhere is replaced at the next focus change. The leave color defaults to the system window
''' color.
''' </summary>
<ToolboxBitmap(GetType(System.Windows.Forms.DateTimePicker))> _
Public Class DateTimePicker : Inherits System.Windows.Forms.DateTimePicker

    Private m_BackColor_OnEnter As System.Drawing.Color = System.Drawing.Color.FromArgb(&HF7, &HF9, &H9F)
    Private m_BackColor_OnLeave As System.Drawing.Color = System.Drawing.SystemColors.Window

    Public Property BackColor_OnEnter As System.Drawing.Color
        Get
            Return m_BackColor_OnEnter
        End Get
        Set(value As System.Drawing.Color)
            m_BackColor_OnEnter = value
        End Set
    End Property

    Public Property BackColor_OnLeave As System.Drawing.Color
        Get
            Return m_BackColor_OnLeave
        End Get
        Set(value As System.Drawing.Color)
            m_BackColor_OnLeave = value
        End Set
    End Property

    Private Sub _Enter(sender As Object, e As System.EventArgs) Handles Me.Enter
        BackColor = m_BackColor_OnEnter
    End Sub

    Private Sub _Leave(sender As Object, e As System.EventArgs) Handles Me.Leave
        BackColor = m_BackColor_OnLeave
    End Sub

End Class
