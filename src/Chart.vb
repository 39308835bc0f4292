''' <summary>
''' Chart control that draws its point series as a histogram, a trend line or a pie, and prints or
''' exports that same drawing. The control owns the series and six style objects, and their Refresh
''' events repaint it; DrawStyle or LabelStyle can instead ask for Init, which replaces the series
''' with sample data and rebuilds the print objects. Screen, bitmap and printed page are all
''' rendered through Build, which copies the current state into a DrawInfo and calls the routine for
''' the selected gallery.
''' </summary>
Public Class Chart : Inherits UserControl
    Private WithEvents m_Series As Common.Controls.Chart.SerieCollection
    Private WithEvents m_BackStyle As Drawing.Style.Chart.BackStyle
    Private WithEvents m_BorderStyle As Drawing.Style.Chart.BorderStyle
    Private WithEvents m_GridStyle As Drawing.Style.Chart.GridStyle
    Private WithEvents m_DrawStyle As Drawing.Style.Chart.DrawStyle
    Private WithEvents m_LabelStyle As Drawing.Style.Chart.LabelStyle
    Private WithEvents m_TitleStyle As Drawing.Style.Chart.TitleStyle

    Private WithEvents m_PrintPreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Private WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument
    Private WithEvents m_PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Private WithEvents m_PrintDialog As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Text printed below the chart. Only Preview sets it, and it is kept afterwards, so a later
    ''' Print call still prints the last previewed note.
    ''' </summary>
    Private m_PrintNote As String
    ''' <summary>
    ''' While False, Build draws nothing on screen, on a bitmap or on a page. BeginUpDate clears it,
    ''' and EndUpDate and the constructor set it.
    ''' </summary>
    Private m_UpDate As Boolean

    <System.ComponentModel.Description("Collezione di PointCollection.")> _
    Public ReadOnly Property Series() As Common.Controls.Chart.SerieCollection
        Get
            Return m_Series
        End Get
    End Property

    ''' <summary>
    ''' Content serialization makes the designer write the style's own properties rather than a new
    ''' object. The style setters here replace the object, and WithEvents moves the Refresh handler
    ''' to the new one, but no repaint happens until something else calls Refresh.
    ''' </summary>
    <System.ComponentModel.Description("Determina lo stile dello sfondo.")> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property BackStyle() As Drawing.Style.Chart.BackStyle
        Get
            Return m_BackStyle
        End Get
        Set(value As Drawing.Style.Chart.BackStyle)
            m_BackStyle = value
        End Set
    End Property

    <System.ComponentModel.Description("Determina lo stile del bordo.")> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property BorderStyle() As Drawing.Style.Chart.BorderStyle
        Get
            Return m_BorderStyle
        End Get
        Set(value As Drawing.Style.Chart.BorderStyle)
            m_BorderStyle = value
        End Set
    End Property

    <System.ComponentModel.Description("Determina lo stile della griglia.")> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property GridStyle() As Drawing.Style.Chart.GridStyle
        Get
            Return m_GridStyle
        End Get
        Set(value As Drawing.Style.Chart.GridStyle)
            m_GridStyle = value
        End Set
    End Property

    <System.ComponentModel.Description("Determina lo stile del grafico.")> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property DrawStyle() As Drawing.Style.Chart.DrawStyle
        Get
            Return m_DrawStyle
        End Get
        Set(value As Drawing.Style.Chart.DrawStyle)
            m_DrawStyle = value
        End Set
    End Property

    <System.ComponentModel.Description("Determina lo stile delle etichette.")> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property LabelStyle() As Drawing.Style.Chart.LabelStyle
        Get
            Return m_LabelStyle
        End Get
        Set(value As Drawing.Style.Chart.LabelStyle)
            m_LabelStyle = value
        End Set
    End Property

    <System.ComponentModel.Description("Determina lo stile del titolo.")> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property TitleStyle() As Drawing.Style.Chart.TitleStyle
        Get
            Return m_TitleStyle
        End Get
        Set(value As Drawing.Style.Chart.TitleStyle)
            m_TitleStyle = value
        End Set
    End Property

    ''' <summary>
    ''' The note is stored for PrintPage to draw. ShowDialog blocks until the preview closes, and
    ''' the preview renders its pages through m_PrintDocument.
    ''' </summary>
    Public Sub Preview(Optional note As String = "")
        m_PrintNote = note
        m_PrintPreviewDialog.ShowDialog()
    End Sub

    Public Sub Print()
        ' Prints with whatever printer and page settings PrintDialog and PageSetup left on
        ' m_PrintDocument, because all three dialogs share that document.
        m_PrintDocument.Print()
    End Sub

    Public Sub PageSetup()
        m_PageSetupDialog.ShowDialog()
    End Sub

    Public Sub PrintDialog()
        m_PrintDialog.ShowDialog()
    End Sub

    Public Sub BeginUpDate()
        ' This suppresses drawing, not events: series and style changes still call Refresh, but
        ' Build exits at once, so only the background shows until EndUpDate.
        m_UpDate = False
    End Sub

    Public Sub EndUpDate()
        m_UpDate = True
        Refresh()
    End Sub

    ''' <summary>
    ''' Calls Refresh first, and then base DrawToBitmap raises Paint into the new bitmap, which runs
    ''' Build. The caller owns the returned bitmap and should dispose it.
    ''' </summary>
    Public Function DrawToBitmap() As System.Drawing.Bitmap
        Refresh()
        Dim b As New System.Drawing.Bitmap(Width, Height)
        MyBase.DrawToBitmap(b, New Rectangle(0, 0, Width, Height))
        Return b
    End Function

    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        ' Build sizes the chart from the control's Width and Height, not the page bounds, so the
        ' printed chart has its on-screen size, drawn from the page origin.
        Build(e.Graphics)
        Dim StringFormat As New StringFormat
        If m_PrintNote <> String.Empty Then
            StringFormat.Alignment = StringAlignment.Near
            StringFormat.LineAlignment = StringAlignment.Near
            ' The note box starts 20 units in from the left and 4 below the chart. At the default
            ' 500 by 360 size it is RectangleF(20, 364, 500, 400), and text beyond that box is not
            ' drawn.
            Dim rect As New RectangleF(20, Height + 4, Width, 400)
            e.Graphics.DrawString(m_PrintNote, Font, New SolidBrush(ForeColor), rect, StringFormat)
        End If
        ' One page is printed whatever the note's length.
        e.HasMorePages = False
    End Sub

    Sub New()
        ' The styles must exist before Init, which reads LabelStyle.Format and TitleStyle.Text.
        ' m_UpDate is set True before Init so that Init's Refresh can draw.
        m_Series = New Common.Controls.Chart.SerieCollection(Me)
        m_BackStyle = New Drawing.Style.Chart.BackStyle
        m_BorderStyle = New Drawing.Style.Chart.BorderStyle
        m_GridStyle = New Drawing.Style.Chart.GridStyle
        m_DrawStyle = New Drawing.Style.Chart.DrawStyle
        m_LabelStyle = New Drawing.Style.Chart.LabelStyle
        m_TitleStyle = New Drawing.Style.Chart.TitleStyle
        m_PrintNote = String.Empty
        m_UpDate = True
        BackColor = System.Drawing.Color.LightSteelBlue
        ForeColor = System.Drawing.Color.DarkBlue
        Width = 500
        Height = 360
        Init()
    End Sub

    ''' <summary>
    ''' Resets the chart to one red sample series and recreates the print document and its three
    ''' dialogs. It runs from the constructor and whenever DrawStyle or LabelStyle raise Refresh
    ''' with init True, so those events discard any series the caller added.
    ''' </summary>
    Private Sub Init()
        m_Series.Clear()
        Dim p As Common.Controls.Chart.Point
        Dim _serie As Common.Controls.Chart.PointCollection = m_Series.AddSerie("Esempio 1")
        _serie.Color = System.Drawing.Color.Red
        ' The sample X values follow the label format: 25, 50 and 75 for the value formats, and
        ' dates a week before, on and a week after today for DATETIME. Any other format leaves the
        ' series empty.
        Select Case LabelStyle.Format
            Case Drawing.Style.Chart.LabelStyle.LabelFormatType.VALUE, Drawing.Style.Chart.LabelStyle.LabelFormatType.VALUE_PERC, Drawing.Style.Chart.LabelStyle.LabelFormatType.VALUE_TOTAL
                p = _serie.GetNewPoint
                p.X = 25
                p.Caption = "A"
                p.Y = 28
                _serie.AddPoint(p)
                p = _serie.GetNewPoint
                p.X = 50
                p.Caption = "B"
                p.Y = 80
                p.Color = System.Drawing.Color.Blue
                _serie.AddPoint(p)
                p = _serie.GetNewPoint
                p.X = 75
                p.Caption = "C"
                p.Y = 64
                p.Color = System.Drawing.Color.Green
                _serie.AddPoint(p)
            Case Drawing.Style.Chart.LabelStyle.LabelFormatType.DATETIME
                p = _serie.GetNewPoint
                p.X = Today.AddDays(-7)
                p.Caption = Today.AddDays(-7)
                p.Y = 30
                _serie.AddPoint(p)
                p = _serie.GetNewPoint
                p.X = Today
                p.Caption = Today
                p.Y = 80
                p.Color = System.Drawing.Color.Blue
                _serie.AddPoint(p)
                p = _serie.GetNewPoint
                p.X = Today.AddDays(7)
                p.Caption = Today.AddDays(7)
                p.Y = 70
                p.Color = System.Drawing.Color.Green
                _serie.AddPoint(p)
        End Select
        Refresh()
        ' Assigning the WithEvents field rebinds PrintPage to the new document. The document name
        ' and preview title copy TitleStyle.Text only here, so a later title change shows up only
        ' after Init runs again.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        m_PrintDocument.DocumentName = TitleStyle.Text
        m_PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog
        m_PrintPreviewDialog.Document = m_PrintDocument
        m_PrintPreviewDialog.Text = TitleStyle.Text
        m_PrintPreviewDialog.StartPosition = FormStartPosition.CenterParent
        m_PrintPreviewDialog.WindowState = FormWindowState.Maximized
        m_PrintDialog = New System.Windows.Forms.PrintDialog
        m_PrintDialog.Document = m_PrintDocument
        m_PageSetupDialog = New System.Windows.Forms.PageSetupDialog
        m_PageSetupDialog.Document = m_PrintDocument
    End Sub

    Private Sub m_Series_Refresh() Handles m_Series.Refresh
        Refresh()
    End Sub

    Private Sub m_BackStyle_Refresh() Handles m_BackStyle.Refresh
        Refresh()
    End Sub

    Private Sub m_BorderStyle_Refresh() Handles m_BorderStyle.Refresh
        Refresh()
    End Sub

    Private Sub m_GridStyle_Refresh() Handles m_GridStyle.Refresh
        Refresh()
    End Sub

    ''' <summary>
    ''' A True init asks for fresh sample data and print objects, not just a repaint.
    ''' </summary>
    Private Sub m_DrawStyle_Refresh(init As Boolean) Handles m_DrawStyle.Refresh
        If init Then Me.Init() Else Refresh()
    End Sub

    Private Sub m_LabelStyle_Refresh(init As Boolean) Handles m_LabelStyle.Refresh
        If init Then Me.Init() Else Refresh()
    End Sub

    Private Sub m_TitleStyle_Refresh() Handles m_TitleStyle.Refresh
        Refresh()
    End Sub

    ''' <summary>
    ''' Build scales to the current Width and Height, so each resize redraws the chart.
    ''' </summary>
    Private Sub Chart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Refresh()
    End Sub

    Private Sub Chart_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Build(e.Graphics)
    End Sub

    Private Sub Build(ByVal g As Graphics)
        If Not m_UpDate Then Exit Sub
        ' DrawInfo copies the sizes and colors, while the series and style fields are references
        ' to the control's own objects.
        Dim di As New Drawing.Chart.CreateGraphics.DrawInfo
        With di
            .Series = m_Series
            .Width = Width
            .Height = Height
            .Font = Font
            .ForeColor = ForeColor
            .BackColor = BackColor
            .BackStyle = m_BackStyle
            .BorderStyle = m_BorderStyle
            .DrawStyle = m_DrawStyle
            .GridStyle = m_GridStyle
            .LabelStyle = m_LabelStyle
            .TitleStyle = m_TitleStyle
        End With
        ' Gallery values other than these three leave only the background painted. Pie uses the 3D
        ' routine when Effect_3D is True.
        Select Case m_DrawStyle.Gallery
            Case Drawing.Style.Chart.GalleryType.Histogram
                Drawing.Chart.CreateGraphics.GetCharIstogram(di, g)
            Case Drawing.Style.Chart.GalleryType.Trend
                Drawing.Chart.CreateGraphics.GetCharTrend(di, g)
            Case Drawing.Style.Chart.GalleryType.Pie
                If Not DrawStyle.Effect_3D = True Then
                    Drawing.Chart.CreateGraphics.GetPie(di, g)
                Else
                    Drawing.Chart.CreateGraphics.GetPie3D(di, g)
                End If
        End Select
    End Sub
End Class
