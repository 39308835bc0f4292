''' <summary>
''' Provide an extension with the possibility to manage the back color of Enter and leave.    
''' </summary>
''' <remarks>Look the text box that manage properties</remarks>
<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.NumericUpDown))> _
Public Class NumericUpDown
    Inherits System.Windows.Forms.NumericUpDown

    Private m_BackColor_OnEnter As Color
    Private m_BackColor_OnLeave As Color

    Sub New()
        ' Defaults are a fixed highlight color while focused and the system window color
        ' otherwise, so an unfocused control looks like a standard one.
        m_BackColor_OnEnter = Color.FromArgb(247, 249, 159)
        m_BackColor_OnLeave = SystemColors.Window
    End Sub

    Public Property BackColor_OnEnter() As Color
        Get
            Return m_BackColor_OnEnter
        End Get
        Set(ByVal value As Color)
            ' A new color takes effect only at the next Enter, not while the control already has
            ' focus.
            m_BackColor_OnEnter = value
        End Set
    End Property

    Public Property BackColor_OnLeave() As Color
        Get
            Return m_BackColor_OnLeave
        End Get
        Set(ByVal value As Color)
            m_BackColor_OnLeave = value
        End Set
    End Property

    Private Sub _Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Me.BackColor = m_BackColor_OnEnter
    End Sub


    Private Sub _Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        ' Leave always sets the leave color, overwriting any BackColor set elsewhere in the
        ' meantime.
        Me.BackColor = m_BackColor_OnLeave
    End Sub
End Class
