Namespace Global.fenlaVio.Drawing.Style.BarCodePicture

''' <summary>
''' The space, in pixels, that the barcode keeps from each edge of its control.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class MarginStyle

    ''' <summary>Raised by every setter, so the control repaints.</summary>
    Public Event Refresh()

    ''' <summary>
    ''' Every margin starts at 5 pixels.
    ''' </summary>
    Private m_Left As Integer = 5
    Private m_Top As Integer = 5
    Private m_Right As Integer = 5
    Private m_Bottom As Integer = 5

    Public Overrides Function ToString() As String
        ' The margins are joined in Left;Top;Right;Bottom order, giving 5;5;5;5 by default. The
        ' property grid shows this text beside the collapsed object.
        Return m_Left & ";" & m_Top & ";" & m_Right & ";" & m_Bottom
    End Function

    Public Property Left() As Integer
        Get
            Return m_Left
        End Get
        Set(ByVal value As Integer)
            m_Left = value
            ' Refresh is raised even when the value has not changed, so setting the same margin
            ' still repaints.
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Top() As Integer
        Get
            Return m_Top
        End Get
        Set(ByVal value As Integer)
            m_Top = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Right() As Integer
        Get
            Return m_Right
        End Get
        Set(ByVal value As Integer)
            m_Right = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Bottom() As Integer
        Get
            Return m_Bottom
        End Get
        Set(ByVal value As Integer)
            m_Bottom = value
            RaiseEvent Refresh()
        End Set
    End Property

End Class

''' <summary>
''' The text under the bars, which shows the code.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class FooterStyle

    ''' <summary>Raised by every setter, so the control repaints.</summary>
    Public Event Refresh()

    Private m_Visible As Boolean = True
    ''' <summary>
    ''' Each FooterStyle starts visible, in an 8-point Verdana font and black, until Visible, Font
    ''' or Color replace them.
    ''' </summary>
    Private m_Font As System.Drawing.Font = New System.Drawing.Font("verdana", 8)
    Private m_Color As System.Drawing.Color = System.Drawing.Color.Black

    Public Overrides Function ToString() As String
        ' The visible flag, font and colour are joined with semicolons, each as its own ToString
        ' writes it.
        Return m_Visible & ";" & m_Font.ToString & ";" & m_Color.ToString
    End Function

    ''' <summary>
    ''' Protected so that HeaderStyle's Text setter can raise Refresh, since a derived class cannot
    ''' raise the event itself.
    ''' </summary>
    Protected Sub OnRefresh()
        RaiseEvent Refresh()
    End Sub

    Public Property Visible() As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
            OnRefresh()
        End Set
    End Property

    Public Property Font() As System.Drawing.Font
        Get
            Return m_Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            m_Font = value
            OnRefresh()
        End Set
    End Property

    Public Property Color() As System.Drawing.Color
        Get
            Return m_Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_Color = value
            OnRefresh()
        End Set
    End Property

End Class

''' <summary>
''' The text above the bars.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class HeaderStyle
    Inherits FooterStyle

    ''' <summary>
    ''' The header text starts as Codice. Its visibility, font and colour come from FooterStyle.
    ''' </summary>
    Private m_Text As String = "Codice"

    Public Overrides Function ToString() As String
        ' The text comes first, then the three parts that FooterStyle writes.
        Return m_Text & ";" & MyBase.ToString()
    End Function

    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
            ' The header uses the base Refresh, so a single handler repaints for a text change as
            ' well as for font, colour or visibility.
            OnRefresh()
        End Set
    End Property

End Class

End Namespace
