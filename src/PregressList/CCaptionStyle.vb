' Describes a caption's text, font, color and visibility, defaulting to sample text in italic
' 8-point Verdana, navy and shown. Every setter stores its value and raises Refresh with no
' arguments, so a listener must re-read all four properties rather than learn which one changed.
' The expandable converter shows them as sub-properties in a property grid.
Namespace PregressList

  <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
  Public Class CCaptionStyle

#Region " CAMPI "

    Public Event Refresh()

#End Region

#Region " METODI "

    Public Overrides Function ToString() As String
      ' The order is text, visible, color, font, separated by semicolons; a Nothing text or font
      ' makes its ToString call throw.
      Return m_text.ToString & _
             ";" & _
             m_visible.ToString & _
             ";" & _
             m_color.ToString & _
             ";" & _
             m_font.ToString
    End Function

#End Region

#Region " PROPRIETA' "

#Region " TEXT "

    ''' <exclude />
    Private m_text As String = "Esempio"
    ''' <exclude />
    Public Property Text() As String
      Get
        Return (Me.m_text)
      End Get
      Set(ByVal value As String)
        Me.m_text = value
        RaiseEvent Refresh()
      End Set
    End Property

#End Region

#Region " FONT "

    ''' <exclude />
    Private m_font As System.Drawing.Font = New System.Drawing.Font("verdana", 8, System.Drawing.FontStyle.Italic)
    ''' <exclude />
    Public Property Font() As System.Drawing.Font
      Get
        Return (Me.m_font)
      End Get
      Set(ByVal value As System.Drawing.Font)
        Me.m_font = value
        RaiseEvent Refresh()
      End Set
    End Property


#End Region

#Region " COLOR "

    ''' <exclude />
    Private m_color As System.Drawing.Color = System.Drawing.Color.Navy
    ''' <exclude />
    Public Property Color() As System.Drawing.Color
      Get
        Return (Me.m_color)
      End Get
      Set(ByVal value As System.Drawing.Color)
        Me.m_color = value
        RaiseEvent Refresh()
      End Set
    End Property


#End Region

#Region " VISIBLE "

    ''' <exclude />
    Private m_visible As Boolean = True
    ''' <exclude />
    Public Property Visible() As Boolean
      Get
        Return (Me.m_visible)
      End Get
      Set(ByVal value As Boolean)
        ' Refresh fires even when the value is unchanged, so setting the same value still causes a
        ' redraw.
        Me.m_visible = value
        RaiseEvent Refresh()
      End Set
    End Property

#End Region

#End Region

  End Class

End Namespace
