' Holds the border style and color applied to a control's background, defaulting to FixedSingle
' and the system Control color. Each property setter stores the value and then raises Refresh, so
' an owner holding this object WithEvents can redraw on every change. The expandable converter
' lets a property grid open it into its two fields.
Imports System.ComponentModel

Namespace PregressList

  <TypeConverter(GetType(ExpandableObjectConverter))> _
  Public Class BackStyle

#Region " CAMPI "

    Public Event Refresh()

#End Region

#Region " PROPRIETA' "

#Region " STRING "

    ''' <exclude />
    Public Overrides Function ToString() As String
      ' Gives the style, then the color, joined by a semicolon; this is the collapsed text a
      ' property grid shows.
      Return m_Style.ToString & _
             ";" & _
             m_Color.ToString
    End Function

#End Region

#Region " STYLE "

    ''' <exclude />
    Private m_Style As Drawing.Format.Border.BorderStyle = Drawing.Format.Border.BorderStyle.FixedSingle
    ''' <exclude />
    <Description("Determina lo stile del bordo.")> _
    Public Property Style() As Drawing.Format.Border.BorderStyle
      Get
        Return (Me.m_Style)
      End Get
      Set(ByVal value As Drawing.Format.Border.BorderStyle)
        Me.m_Style = value
        RaiseEvent Refresh()
      End Set
    End Property

#End Region

#Region " COLOR "

    ''' <exclude />
    Private m_Color As System.Drawing.Color = System.Drawing.SystemColors.Control
    ''' <exclude />
    <Description("Determina il colore del bordo.")> _
    Public Property Color() As System.Drawing.Color
      Get
        Return (Me.m_Color)
      End Get
      Set(ByVal value As System.Drawing.Color)
        Me.m_Color = value
        RaiseEvent Refresh()
      End Set
    End Property


#End Region

#End Region

  End Class

End Namespace
