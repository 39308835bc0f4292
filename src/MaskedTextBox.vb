''' <summary>
''' A MaskedTextBox that highlights itself while focused: Enter applies BackColor_OnEnter and Leave
''' applies BackColor_OnLeave. Both properties simply store a colour and have no effect until the
''' next focus change.
''' </summary>
<ToolboxBitmap(GetType(System.Windows.Forms.MaskedTextBox))> _
Public Class MaskedTextBox
    Inherits System.Windows.Forms.MaskedTextBox

#Region "Variables"
    ''' <summary>
    ''' Default colour applied on Enter.
    ''' </summary>
    Private m_BackColor_OnEnter As System.Drawing.Color = System.Drawing.Color.FromArgb(247, 249, 159)
    Private m_BackColor_OnLeave As System.Drawing.Color = System.Drawing.SystemColors.Window
#End Region

#Region "Events"

#End Region

#Region "Properties"
    Public Property BackColor_OnEnter() As System.Drawing.Color
        Get
            Return Me.m_BackColor_OnEnter

        End Get
        Set(ByVal value As System.Drawing.Color)
            ' Changing this while the box has focus takes effect only on the next Enter.
            Me.m_BackColor_OnEnter = value
        End Set
    End Property

    Public Property BackColor_OnLeave() As System.Drawing.Color
        Get
            Return Me.m_BackColor_OnLeave
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me.m_BackColor_OnLeave = value

        End Set
    End Property

#End Region

#Region "Constructor"

#End Region

#Region "Methods"
    Private Sub _Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter

        Me.BackColor = m_BackColor_OnEnter

    End Sub

    Private Sub _Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

        ' Leave restores this colour, not the design-time BackColor, so a BackColor set directly
        ' is replaced after the first loss of focus.
        Me.BackColor = m_BackColor_OnLeave
    End Sub

#End Region

End Class
