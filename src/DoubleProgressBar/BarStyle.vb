' Holds the range, current value, step size, color and gradient flag for one bar of the double
' progress bar. It raises Refresh after changes so the owning control can repaint. The Min, Max
' and Value setters keep Min no greater than Max and Value no greater than Max by calling each
' other's setters, so one assignment can raise Refresh more than once. The type converter lets the
' designer's property grid show an instance as an expandable group of its properties.
Option Strict Off
Imports System.ComponentModel
Imports System.Drawing

Namespace DoubleProgressBar
    <System.ComponentModel.TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class BarStyle

#Region "Private Member"
        ''' <summary>
        ''' Raised after any property change and by PerformStep; the owning control handles it by
        ''' repainting.
        ''' </summary>
        Public Event Refresh()
        Private m_Color As Color
        Private m_Gradient As Boolean = True
        Private m_ProgressStep As Integer = 0
        Private m_Value As Integer = 0
        Private m_Max As Integer = 0
        Private m_Min As Integer = 0
#End Region

#Region "Proprietà"

        <RefreshProperties(RefreshProperties.All)> _
        Public Property Min() As Integer
            Get
                Return m_Min
            End Get
            Set(ByVal Value As Integer)
                If m_Min <> Value Then
                    m_Min = Value
                    ' Raising Min past Max pulls Max up through its own setter, which also raises
                    ' Refresh. For example, Min 0→50 with Max 20 sets Max to 50. Value is not
                    ' adjusted here.
                    If m_Min > m_Max Then Max = m_Min
                    RaiseEvent Refresh()
                End If
            End Set
        End Property

        <RefreshProperties(RefreshProperties.All)> _
        Public Property Max() As Integer
            Get
                Return m_Max
            End Get
            Set(ByVal Value As Integer)
                If m_Max <> Value Then
                    m_Max = Value
                    ' Lowering Max below Min pulls Min down to match, and Value is then clamped.
                    ' For example, Max 1000→500 with Value 800 leaves Value at 500.
                    If m_Max < m_Min Then Min = m_Max
                    If m_Value > m_Max Then Me.Value = m_Max
                    RaiseEvent Refresh()
                End If
            End Set
        End Property


        <RefreshProperties(RefreshProperties.All)> _
        Public Property ProgressStep() As Integer
            Get
                Return m_ProgressStep
            End Get
            Set(ByVal Value As Integer)
                If m_ProgressStep <> Value Then
                    m_ProgressStep = Value
                    RaiseEvent Refresh()
                End If
            End Set
        End Property

        <RefreshProperties(RefreshProperties.All)> _
        Public Property Value() As Integer
            Get
                Return m_Value
            End Get
            Set(ByVal Value As Integer)
                If m_Value <> Value Then
                    m_Value = Value
                    ' Only the upper bound is enforced: assigning 1200 with Max 1000 stores 1000.
                    If m_Value > m_Max Then m_Value = m_Max
                    RaiseEvent Refresh()
                End If
            End Set
        End Property


        Public Property Color() As Color
            Get
                Return m_Color
            End Get
            Set(ByVal Value As Color)
                m_Color = Value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property Gradient() As Boolean
            Get
                Return m_Gradient
            End Get
            Set(ByVal Value As Boolean)
                m_Gradient = Value
                RaiseEvent Refresh()
            End Set
        End Property
#End Region

        Public Overrides Function ToString() As String
            ' Produces "Max,Min,ProgressStep,Value", e.g. "1000,0,0,800" for the control's default
            ' top bar.
            ToString = m_Max.ToString & "," & m_Min.ToString & _
                "," & m_ProgressStep.ToString & "," & m_Value.ToString
        End Function
        Public Sub PerformStep()
            ' Advances by ProgressStep and clamps at Max. With the default step of 0 the value
            ' stays put, but Refresh is still raised.
            m_Value += m_ProgressStep
            If m_Value > m_Max Then m_Value = m_Max
            RaiseEvent Refresh()
        End Sub

    End Class

End Namespace
