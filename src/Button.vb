''' <summary>
''' Button subclass that switches its background between two settable colors as the mouse hovers
''' over it and then leaves, both defaulting to the system control color. Neither switch happens
''' while UseVisualStyleBackColor is True, so a themed button keeps its visual-style look.
''' </summary>
<ToolboxBitmap(GetType(System.Windows.Forms.Button))> _
Public Class Button : Inherits System.Windows.Forms.Button
    Private m_BackColor_OnMouseHover As System.Drawing.Color = System.Drawing.SystemColors.Control
    Private m_BackColor_OnMouseLeave As System.Drawing.Color = System.Drawing.SystemColors.Control

    Public Property BackColor_OnMouseHover As System.Drawing.Color
        Get
            Return m_BackColor_OnMouseHover
        End Get
        Set(value As System.Drawing.Color)
            m_BackColor_OnMouseHover = value
        End Set
    End Property

    Public Property BackColor_OnMouseLeave As System.Drawing.Color
        Get
            Return m_BackColor_OnMouseLeave
        End Get
        Set(value As System.Drawing.Color)
            m_BackColor_OnMouseLeave = value
        End Set
    End Property

    Private Sub _MouseHover(sender As Object, e As System.EventArgs) Handles Me.MouseHover
        ' MouseHover fires only after the pointer has rested on the button for the system hover
        ' time, not on entry, so the color change lags behind the pointer.
        If Not UseVisualStyleBackColor Then BackColor = m_BackColor_OnMouseHover
    End Sub

    Private Sub _MouseLeave(sender As Object, e As System.EventArgs) Handles Me.MouseLeave
        If Not UseVisualStyleBackColor Then BackColor = m_BackColor_OnMouseLeave
    End Sub
End Class
