Namespace Global.fenlaVio.Drawing.Style.Chart

''' <summary>
''' Chosen through DrawStyle.Gallery, whose setter raises Refresh(True) rather than the plain
''' repaint the other style classes raise.
''' </summary>
Public Enum GalleryType
    Histogram
    Trend
    Pie
End Enum

''' <summary>The background of the plot area.</summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class BackStyle

    ''' <summary>Raised by every setter, so the chart repaints.</summary>
    Public Event Refresh()

    ''' <summary>
    ''' Default white. The class's ExpandableObjectConverter lets a property grid open this object
    ''' and edit Color in place, and every edit goes through the setter below.
    ''' </summary>
    Private m_Color As System.Drawing.Color = System.Drawing.Color.White

    ''' <summary>
    ''' A TypeConverter turns the object into text through ToString, so this string is the collapsed
    ''' summary a property grid shows, for example "Color [White]" for the default.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_Color.ToString
    End Function

    Public Property Color() As System.Drawing.Color
        Get
            Return m_Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_Color = value
            ' Raised after the field is written, so a handler reads the new color. It is raised
            ' even when the value is unchanged, so each assignment costs one repaint.
            RaiseEvent Refresh()
        End Set
    End Property

End Class

''' <summary>The line around the whole chart.</summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class BorderStyle

    Public Event Refresh()

    Private m_Visible As Boolean = True
    Private m_Color As System.Drawing.Color = System.Drawing.Color.Black

    Public Overrides Function ToString() As String
        ' Boolean & String gives "True" or "False", so the defaults read "True;Color [Black]".
        Return m_Visible & ";" & m_Color.ToString
    End Function

    Public Property Visible() As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Color() As System.Drawing.Color
        Get
            Return m_Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_Color = value
            RaiseEvent Refresh()
        End Set
    End Property

End Class

''' <summary>The horizontal lines across the plot area, one for each value label.</summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class GridStyle

    Public Event Refresh()

    Private m_Visible As Boolean = True
    Private m_Color As System.Drawing.Color = System.Drawing.Color.LightGray
    ''' <summary>
    ''' Lines accepts any integer. Zero or a negative value is stored as given and left to whatever
    ''' draws the grid.
    ''' </summary>
    Private m_Lines As Integer = 5

    Public Overrides Function ToString() As String
        ' Defaults read "True;Color [LightGray];5".
        Return m_Visible & ";" & m_Color.ToString & ";" & m_Lines
    End Function

    Public Property Visible() As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Color() As System.Drawing.Color
        Get
            Return m_Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_Color = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Lines() As Integer
        Get
            Return m_Lines
        End Get
        Set(ByVal value As Integer)
            m_Lines = value
            RaiseEvent Refresh()
        End Set
    End Property

End Class

''' <summary>
''' The kind of chart. Refresh(init) is True when the gallery changes, so the chart rebuilds its
''' sample data.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class DrawStyle

    Public Event Refresh(ByVal init As Boolean)

    Private m_Gallery As GalleryType = GalleryType.Histogram
    Private m_Effect_3D As Boolean = False

    Public Overrides Function ToString() As String
        Return m_Gallery.ToString & ";" & m_Effect_3D
    End Function

    Public Property Gallery() As GalleryType
        Get
            Return m_Gallery
        End Get
        Set(ByVal value As GalleryType)
            m_Gallery = value
            ' Raised with True even when the same gallery is assigned again, so reassigning it
            ' still rebuilds the sample data.
            RaiseEvent Refresh(True)
        End Set
    End Property

    ''' <summary>Draws the pie with depth.</summary>
    Public Property Effect_3D() As Boolean
        Get
            Return m_Effect_3D
        End Get
        Set(ByVal value As Boolean)
            m_Effect_3D = value
            ' False here because depth changes only how the data is drawn, so the existing sample
            ' data is kept and only a repaint follows.
            RaiseEvent Refresh(False)
        End Set
    End Property

End Class

''' <summary>
''' What the labels show. Refresh(init) is True when the format changes, so the chart rebuilds
''' its sample data.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class LabelStyle

    Public Enum LabelFormatType
        VALUE
        VALUE_PERC
        VALUE_TOTAL
        DATETIME
    End Enum

    Public Event Refresh(ByVal init As Boolean)

    Private m_Format As LabelFormatType = LabelFormatType.VALUE
    Private m_Visible As Boolean = True

    Public Overrides Function ToString() As String
        ' Enum.ToString gives the member name, so the defaults read "VALUE;True".
        Return m_Format.ToString & ";" & m_Visible
    End Function

    Public Property Format() As LabelFormatType
        Get
            Return m_Format
        End Get
        Set(ByVal value As LabelFormatType)
            m_Format = value
            RaiseEvent Refresh(True)
        End Set
    End Property

    Public Property Visible() As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
            ' Showing or hiding labels keeps the data, hence False.
            RaiseEvent Refresh(False)
        End Set
    End Property

End Class

''' <summary>The title above the chart.</summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class TitleStyle

    Public Event Refresh()

    ''' <summary>
    ''' Default caption until Text is set. Any string, including an empty one or Nothing, is stored
    ''' unchanged.
    ''' </summary>
    Private m_Text As String = "Grafico"
    Private m_Visible As Boolean = True

    Public Overrides Function ToString() As String
        ' With the defaults this gives "Grafico;True"; a Nothing text concatenates as empty,
        ' giving ";True".
        Return m_Text & ";" & m_Visible
    End Function

    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
            RaiseEvent Refresh()
        End Set
    End Property

    Public Property Visible() As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
            RaiseEvent Refresh()
        End Set
    End Property

End Class

End Namespace
