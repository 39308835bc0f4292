Imports fenlaVio.Windows.Form.Report
Imports Microsoft.Reporting.WinForms

Public Class ReportTests

    ''' <summary>
    ''' Two data sources: a DataTable with two rows and a list of three strings. The viewer's text
    ''' box later reports them as 2 and 3 rows.
    ''' </summary>
    Private Shared Function Sources() As List(Of DataSourceObject)
        Dim clienti As New DataTable
        clienti.Columns.Add("Nome")
        clienti.Rows.Add("Rossi") : clienti.Rows.Add("Bianchi")
        Return New List(Of DataSourceObject) From {New DataSourceObject With {.Name = "Clienti", .Value = clienti},
                                                   New DataSourceObject With {.Name = "Righe", .Value = New List(Of String) From {"a", "b", "c"}}}
    End Function

    Private Shared Function Viewer(f As Form) As ReportViewer
        Return Find(Of ReportViewer)(f, "rptViewer")
    End Function

    <Fact>
    Public Sub ShowDialogOpensTheReportWithItsDataAtFullZoom()
        Dim report As New Dialog("Elenco clienti", Sources(), "clienti.rdlc", New List(Of ReportParameter) From {New ReportParameter("Anno", "2026")})
        ' A zoom of 50 is set before showing. The assertions below show that ShowDialog puts the
        ' viewer at Percent mode with 100 and writes 100 back to ZoomPercent.
        report.ZoomPercent = 50
        report.SetDisplayMode = Dialog.DisplayMode.PrintLayout
        ' Without a window manager Mono cannot keep a window maximized once shown.
        report.WindowState = FormWindowState.Maximized
        ' Only the property is checked here, not whether the shown window stays maximized.
        Assert.Equal(FormWindowState.Maximized, report.WindowState)
        Dim seen As New List(Of String)
        ' The answer records the caption, the report display name, the zoom and the display mode,
        ' then the txtReport text, and closes the form.
        Answer("frmReportDialog", Sub(f)
                                      Dim v = Viewer(f)
                                      seen.Add(f.Text & "|" & v.LocalReport.DisplayName & "|" & v.ZoomMode.ToString() & "|" & v.ZoomPercent & "|" & v.DisplayMode.ToString())
                                      seen.Add(Find(Of Control)(v, "txtReport").Text)
                                      f.Close()
                                  End Sub, Function() report.ShowDialog())
        Assert.Equal("Elenco clienti|Elenco clienti|Percent|100|PrintLayout", seen(0))
        ' The text box lists the report file, the title, each parameter as name = value and each
        ' data source with its row count, one per line.
        Assert.Equal(String.Join(Environment.NewLine, {"Report: clienti.rdlc", "Titolo: Elenco clienti", "Parametro Anno = 2026", "Dati Clienti: 2 righe", "Dati Righe: 3 righe"}), seen(1))
        Assert.Equal(100, report.ZoomPercent)
        Assert.Equal("Elenco clienti", report.Title)
        Assert.Equal(2, report.DataSourceValue.Count)
    End Sub

    <Fact>
    Public Sub ShowOpensTheReportUnderItsMdiParent()
        Dim parent As New System.Windows.Forms.Form With {.IsMdiContainer = True}
        parent.Show()
        Try
            ' Passing a parent form makes Show open the report as an MDI child. DoEvents lets the
            ' child appear before MdiChildren is read.
            Dim report As New Dialog("Vendite", Sources(), parent)
            report.Show()
            Application.DoEvents()
            Dim child = parent.MdiChildren.Single()
            Assert.Equal("Vendite", child.Text)
            Assert.Contains("Dati Righe: 3 righe", Find(Of Control)(Viewer(child), "txtReport").Text)
        Finally
            parent.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PrintingRaisesPrintWithTheTagGivenToShow()
        Dim printed As New List(Of Object)
        ' One run passes a tag and one passes Nothing. Only the first tag reaches the list, so the
        ' run with Nothing records no Print.
        For Each tag In {CObj("fattura 12"), Nothing}
            Dim report As New Dialog("Fattura")
            AddHandler report.Print, Sub(e) printed.Add(e.Tag)
            Answer("frmReportDialog", Sub(f)
                                          CType(Find(Of Control)(Viewer(f), "btnPrint"), System.Windows.Forms.Button).PerformClick()
                                          f.Close()
                                      End Sub, Function() report.ShowDialog(tag))
        Next
        Assert.Equal({CObj("fattura 12")}, printed)
    End Sub

End Class
