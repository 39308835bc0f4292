' Holds the caption text, alignment and width rules for the progress bar's left panel, and raises
' Refresh when they change so the owning control repaints. With AutoSize on, the control measures
' the caption itself and writes the result back into Width.
Imports System.ComponentModel
Imports System.Drawing

Namespace DoubleProgressBar
    <System.ComponentModel.TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class TextStyle

#Region "Costruttori"

        ''' <summary>
        ''' New instances auto-size, align left and show a placeholder caption; Width starts at 0.
        ''' </summary>
        Sub New()
            MyBase.new()
            m_AutoSize = True
            m_Alignment = HeaderAlignmentType.Left
            m_Caption = "Inserire l'etichetta"
        End Sub

#End Region

#Region "Membri Privati"

        ''' <summary>
        ''' Handled by the owning control as a repaint request.
        ''' </summary>
        Public Event Refresh()

        Private m_Caption As String
        Private m_AutoSize As Boolean
        Private m_Width As Integer
        Private m_Alignment As HeaderAlignmentType

#End Region


#Region "Proprietà"

        <RefreshProperties(RefreshProperties.All)> _
        Public Property Caption() As String
            Get
                Return m_Caption
            End Get
            Set(ByVal Value As String)
                m_Caption = Value
                RaiseEvent Refresh()
            End Set
        End Property

        <RefreshProperties(RefreshProperties.All)> _
        Public Property AutoSize() As Boolean
            Get
                Return m_AutoSize
            End Get
            Set(ByVal Value As Boolean)
                m_AutoSize = Value
                RaiseEvent Refresh()
            End Set
        End Property

        <RefreshProperties(RefreshProperties.All)> _
        Public Property Width() As Integer
            Get
                Return m_Width
            End Get
            Set(ByVal Value As Integer)
                m_Width = Value
                ' With AutoSize on, Width is written by the control during painting, so raising
                ' Refresh there would request another repaint from inside the paint handler. Only
                ' a manually set width triggers a repaint.
                If m_AutoSize = False Then
                    RaiseEvent Refresh()
                End If
            End Set
        End Property


        ''' <summary>
        ''' DefaultValue lets the designer skip serializing Left and show any other value in bold in
        ''' the property grid.
        ''' </summary>
        <DefaultValue(GetType(HeaderAlignmentType), "Left")> _
        <RefreshProperties(RefreshProperties.All)> _
        <Description("Horizontal Text alignment")> _
        <Category("Text Panel")> _
        Public Property Alignment() As HeaderAlignmentType
            Get
                Return m_Alignment
            End Get
            Set(ByVal Value As HeaderAlignmentType)
                m_Alignment = Value
                RaiseEvent Refresh()
            End Set
        End Property

#End Region

#Region "Enumerati"

        ''' <summary>
        ''' The members are numbered 0, 1 and 2. The paint code relies on this when converting them
        ''' to StringAlignment Near, Center and Far.
        ''' </summary>
        Enum HeaderAlignmentType
            Left
            Center
            Right
        End Enum


#End Region
        Public Overrides Function ToString() As String
            ' Gives "Caption,AutoSize,Width,Alignment", e.g. "Inserire l'etichetta,True,0,Left"
            ' for a new instance.
            Return m_Caption & "," & _
                AutoSize.ToString & "," & _
                Width.ToString & "," & _
                m_Alignment.ToString
        End Function

    End Class
End Namespace
