Imports System.Windows.Forms

''' <summary>
''' Text box that changes background on focus and shows placeholder text in its own colour while
''' empty.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.TextBox))> _
Public Class TextBox
    Inherits System.Windows.Forms.TextBox

    Dim m_BackColor_OnEnter As System.Drawing.Color = System.Drawing.Color.FromArgb(247, 249, 159)
    Dim m_BackColor_OnLeave As System.Drawing.Color = System.Drawing.SystemColors.Window
    Dim m_ForeColor As System.Drawing.Color = System.Drawing.SystemColors.ControlText

    ''' <summary>
    ''' Ottiene o imposta un oggetto Color che definisce il colore della casella
    ''' quando assume il focus.
    ''' </summary>
    ''' <value>Colore che rappresenta il BackColor della casella quando
    ''' assume il focus</value>
    ''' <remarks>
    ''' Il valore predefinito è: Color.FromArgb(247, 249, 159).
    ''' </remarks>
    Public Property BackColor_OnEnter() As System.Drawing.Color
        Get
            Return m_BackColor_OnEnter
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_BackColor_OnEnter = value
        End Set
    End Property

    ''' <summary>
    ''' Ottiene o imposta un oggetto Color che definisce il colore della casella
    ''' quando perde il focus.
    ''' </summary>
    ''' <value>Colore che rappresenta il BackColor della casella quando
    ''' perde il focus</value>
    ''' <remarks>
    ''' Il valore predefinito è: SystemColors.Window.
    ''' </remarks>
    Public Property BackColor_OnLeave() As System.Drawing.Color
        Get
            Return m_BackColor_OnLeave
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_BackColor_OnLeave = value
        End Set
    End Property


    Public Overrides Property ForeColor() As System.Drawing.Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' The value is kept as the colour to restore. Code applying the placeholder colour sets
            ' MyBase.ForeColor, so it is not kept.
            MyBase.ForeColor() = value
            m_ForeColor = value
        End Set
    End Property

    Dim m_TextOnEmpty As String = String.Empty

    Public Property TextOnEmpty() As String
        Get
            Return m_TextOnEmpty
        End Get
        Set(ByVal value As String)
            m_TextOnEmpty = value
            UpDateInterface()
        End Set
    End Property

    Dim m_ForeColorOnEmpty As System.Drawing.Color = System.Drawing.Color.Gainsboro

    Public Property ForeColorOnEmpty() As System.Drawing.Color
        Get
            Return m_ForeColorOnEmpty
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_ForeColorOnEmpty = value
            UpDateInterface()
        End Set
    End Property

    ''' <summary>
    ''' True while the box shows TextOnEmpty rather than user text.
    ''' </summary>
    Dim m_IsEmpty As Boolean = True

    Public Sub New()
        MyBase.New()
        ' Captures the normal colour before any placeholder colour is applied.
        m_ForeColor = ForeColor
        UpDateInterface()
    End Sub

    Private Sub UpDateInterface()
        ' Text the user has entered stays; only an empty box takes the placeholder.
        If m_TextOnEmpty.Length > 0 AndAlso (m_IsEmpty OrElse Text.Length = 0) Then
            ' Setting Text fires TextChanged, which clears m_IsEmpty and restores the normal
            ' colour. The two lines after undo that, so their order matters.
            Text = m_TextOnEmpty
            MyBase.ForeColor = m_ForeColorOnEmpty
            m_IsEmpty = True
        Else
            m_IsEmpty = False
        End If
    End Sub

    Private Sub _Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        BackColor = m_BackColor_OnEnter
        If m_IsEmpty Then
            ' Empty text leaves TextChanged doing nothing, so the flag stays set until the colour
            ' is restored.
            Text = String.Empty
            ForeColor = m_ForeColor
        End If
    End Sub

    Private Sub _Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        BackColor = m_BackColor_OnLeave
        If Text.Length = 0 Then
            If TextOnEmpty.Length > 0 Then
                ' TextChanged first resets the flag and colour. The placeholder colour is then
                ' applied without being stored as the normal one.
                Text = m_TextOnEmpty
                MyBase.ForeColor = m_ForeColorOnEmpty
                m_IsEmpty = True
            Else
                m_IsEmpty = False
            End If
        Else
            m_IsEmpty = False
        End If
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Typing over the placeholder switches back to the normal colour.
        If TextOnEmpty.Length > 0 Then
            If Text.Length > 0 Then
                m_IsEmpty = False
                ForeColor = m_ForeColor
            End If
        End If
    End Sub

End Class
