' STAND-IN for Microsoft.Reporting.WinForms, a Windows report renderer that cannot be had here.
' It renders no report: after RefreshReport the viewer lists what it was given (report path,
' display name, parameters, each data source with its row count), and its print button raises
' Print.
Namespace Microsoft.Reporting.WinForms

Public Enum ZoomMode
    FullPage
    PageWidth
    Percent
End Enum

Public Enum DisplayMode
    Normal
    PrintLayout
End Enum

Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object

    Public Sub New(ByVal name As String, ByVal value As Object)
        Me.Name = name
        Me.Value = value
    End Sub
End Class

Public Class ReportParameter
    Public Property Name As String
    Public Property Values As New List(Of String)

    Public Sub New(ByVal name As String, ByVal value As String)
        Me.Name = name
        Values.Add(value)
    End Sub
End Class

Public Class LocalReport
    Public Property DisplayName As String = String.Empty
    Public Property ReportPath As String = String.Empty
    Public Property EnableExternalImages As Boolean
    Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    Friend ReadOnly Parameters As New List(Of ReportParameter)

    ''' <summary>
    ''' Each call appends to the list, so setting the same name twice lists it twice in
    ''' RefreshReport; the real LocalReport instead sets the values of the named parameters.
    ''' </summary>
    Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
        Me.Parameters.AddRange(parameters)
    End Sub
End Class

Public Class ReportViewer
    Inherits System.Windows.Forms.UserControl

    Public Event Print As System.ComponentModel.CancelEventHandler

    Private ReadOnly m_Text As New System.Windows.Forms.TextBox With {.Name = "txtReport", .Multiline = True, .ReadOnly = True, .Dock = System.Windows.Forms.DockStyle.Fill, .ScrollBars = System.Windows.Forms.ScrollBars.Both}
    Private ReadOnly m_Print As New System.Windows.Forms.Button With {.Name = "btnPrint", .Text = "Stampa", .Dock = System.Windows.Forms.DockStyle.Top}

    Public ReadOnly Property LocalReport As New LocalReport
    Public Property ZoomMode As ZoomMode = ZoomMode.PageWidth
    Public Property ZoomPercent As Integer = 100
    Public Property DisplayMode As DisplayMode = DisplayMode.Normal
    Public Property ShowBackButton As Boolean = True
    Public Property ShowCredentialPrompts As Boolean = True
    Public Property ShowDocumentMapButton As Boolean = True
    Public Property ShowFindControls As Boolean = True
    Public Property ShowParameterPrompts As Boolean = True
    Public Property ShowPromptAreaButton As Boolean = True
    Public Property ShowRefreshButton As Boolean = True
    Public Property ShowStopButton As Boolean = True

    Public Sub New()
        Controls.Add(m_Text)
        Controls.Add(m_Print)
        AddHandler m_Print.Click, Sub() RaiseEvent Print(Me, New System.ComponentModel.CancelEventArgs())
    End Sub

    ''' <summary>
    ''' This stub only stores the mode; in the real viewer, switching to PrintLayout changes how the
    ''' report is shown.
    ''' </summary>
    Public Sub SetDisplayMode(ByVal mode As DisplayMode)
        DisplayMode = mode
    End Sub

    ''' <summary>Lists what the viewer was given, in place of the rendered report.</summary>
    Public Sub RefreshReport()
        Dim lines As New List(Of String) From {"Report: " & LocalReport.ReportPath, "Titolo: " & LocalReport.DisplayName}
        For Each p As ReportParameter In LocalReport.Parameters
            lines.Add("Parametro " & p.Name & " = " & String.Join(", ", p.Values))
        Next
        For Each source As ReportDataSource In LocalReport.DataSources
            lines.Add("Dati " & source.Name & ": " & Rows(source.Value) & " righe")
        Next
        m_Text.Text = String.Join(Environment.NewLine, lines)
    End Sub

    Private Shared Function Rows(ByVal value As Object) As Integer
        If TypeOf value Is System.Data.DataTable Then Return CType(value, System.Data.DataTable).Rows.Count
        If TypeOf value Is ICollection Then Return CType(value, ICollection).Count
        If TypeOf value Is IEnumerable Then Return CType(value, IEnumerable).Cast(Of Object)().Count()
        Return If(value Is Nothing, 0, 1)
    End Function
End Class

End Namespace
