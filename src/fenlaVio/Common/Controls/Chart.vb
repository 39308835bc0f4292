Namespace Global.fenlaVio.Common.Controls.Chart

''' <summary>
''' The series of a chart. Any change to a series or its points raises Refresh, so the chart
''' repaints.
''' </summary>
Public Class SerieCollection
    Implements IEnumerable

    Public Event Refresh()

    Private m_Owner As Object
    Private m_Series As New List(Of PointCollection)

    Public Sub New(ByVal owner As Object)
        m_Owner = owner
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_Series.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As PointCollection
        Get
            Return m_Series(index)
        End Get
    End Property

    ''' <summary>Adds an empty series with its name and returns it.</summary>
    Public Function AddSerie(ByVal name As String) As PointCollection
        AddSerie = New PointCollection(Me, name)
        m_Series.Add(AddSerie)
        OnRefresh()
    End Function

    Public Sub Clear()
        m_Series.Clear()
        OnRefresh()
    End Sub

    Friend Sub OnRefresh()
        RaiseEvent Refresh()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_Series.GetEnumerator()
    End Function

End Class

''' <summary>
''' One series: its name, its colour and its points in the order they were added.
''' </summary>
Public Class PointCollection
    Implements IEnumerable

    Private m_Owner As SerieCollection
    Private m_Name As String
    Private m_Color As System.Drawing.Color = System.Drawing.Color.Navy
    Private m_Points As New List(Of Point)

    Friend Sub New(ByVal owner As SerieCollection, ByVal name As String)
        m_Owner = owner
        m_Name = name
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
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

    Public ReadOnly Property Count() As Integer
        Get
            Return m_Points.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As Point
        Get
            Return m_Points(index)
        End Get
    End Property

    ''' <summary>A new point of this series, shown once it is added with AddPoint.</summary>
    Public Function GetNewPoint() As Point
        Return New Point(Me)
    End Function

    Public Sub AddPoint(ByVal point As Point)
        m_Points.Add(point)
        OnRefresh()
    End Sub

    Friend Sub OnRefresh()
        m_Owner.OnRefresh()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_Points.GetEnumerator()
    End Function

End Class

''' <summary>
''' A point: X is a number or a date, Y the value, Caption its label; an unset Color takes the
''' series colour.
''' </summary>
Public Class Point

    Private m_Serie As PointCollection
    Private m_X As Object = 0
    Private m_Y As Double
    Private m_Caption As String = String.Empty
    Private m_Color As System.Drawing.Color = System.Drawing.Color.Empty

    Friend Sub New(ByVal serie As PointCollection)
        m_Serie = serie
    End Sub

    Public Property X() As Object
        Get
            Return m_X
        End Get
        Set(ByVal value As Object)
            m_X = value
            m_Serie.OnRefresh()
        End Set
    End Property

    Public Property Y() As Double
        Get
            Return m_Y
        End Get
        Set(ByVal value As Double)
            m_Y = value
            m_Serie.OnRefresh()
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(ByVal value As String)
            m_Caption = value
            m_Serie.OnRefresh()
        End Set
    End Property

    Public Property Color() As System.Drawing.Color
        Get
            If m_Color.IsEmpty Then Return m_Serie.Color
            Return m_Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_Color = value
            m_Serie.OnRefresh()
        End Set
    End Property

End Class

End Namespace
