' Form hosting the report viewer rptViewer. Most properties write straight onto the viewer or its
' LocalReport. DataSource is kept in a field, and on Load it is added to the viewer as named
' report data sources, followed by a 100 percent zoom and a refresh. The viewer's Print event is
' passed on as this form's Print with the form's Tag.
Namespace Report
    Friend Class frmReportDialog

        Public Event Print(ByVal Tag As Object)

        Private m_DataSource As List(Of fenlaVio.Windows.Form.Report.DataSourceObject)

        Public Sub New()
            MyBase.New()
            Me.InitializeComponent()
        End Sub

        Public Sub New(Title As String)
            Me.New()
            Me.Title = Title
        End Sub

        ''' <summary>
        ''' Each DataSourceObject becomes a ReportDataSource from its Name and Value, and then the
        ''' zoom is forced to Percent at 100.
        ''' </summary>
        Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            If m_DataSource IsNot Nothing Then
                For i = 0 To m_DataSource.Count - 1
                    rptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource(m_DataSource.Item(i).Name, m_DataSource.Item(i).Value))
                Next
            End If
            rptViewer.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
            rptViewer.ZoomPercent = 100
            rptViewer.RefreshReport()
        End Sub

        ''' <summary>
        ''' Sets both the window caption and the report's display name, so the two always match.
        ''' </summary>
        Public Overloads Property Title As String
            Get
                Return Me.Text
            End Get
            Set(value As String)
                Me.Text = value
                rptViewer.LocalReport.DisplayName = value
            End Set
        End Property

        Property DataSource As List(Of DataSourceObject)
            Get
                Return m_DataSource
            End Get
            Set(value As List(Of DataSourceObject))
                m_DataSource = value
            End Set
        End Property

        WriteOnly Property ReportPath As String
            Set(value As String)
                Me.rptViewer.LocalReport.ReportPath = value
            End Set
        End Property

        WriteOnly Property SetDisplayMode As Microsoft.Reporting.WinForms.DisplayMode
            Set(value As Microsoft.Reporting.WinForms.DisplayMode)
                Me.rptViewer.SetDisplayMode(value)
            End Set
        End Property

        Property ZoomPercent As Integer
            Get
                Return Me.rptViewer.ZoomPercent
            End Get
            Set(value As Integer)
                Me.rptViewer.ZoomPercent = value
            End Set
        End Property

        WriteOnly Property SetParameters As List(Of Microsoft.Reporting.WinForms.ReportParameter)
            Set(value As List(Of Microsoft.Reporting.WinForms.ReportParameter))
                Me.rptViewer.LocalReport.SetParameters(value)
            End Set
        End Property

        ''' <summary>
        ''' The print is not cancelled; the Tag is whatever Show or ShowDialog stored.
        ''' </summary>
        Private Sub rptViewer_Print(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles rptViewer.Print
            RaiseEvent Print(Me.Tag)
        End Sub

    End Class
End Namespace
