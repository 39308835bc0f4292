' Public wrapper around the internal frmReportDialog, which is created in the base constructor.
' Each longer constructor chains to the shorter one and then adds one setting, and the properties
' forward straight to the form. Show and ShowDialog store a caller tag on the form. When the
' viewer prints, the form reports that tag, and this class raises Print with it, but only when a
' tag was given. Data sources reach the viewer when the form loads, so set them before showing.
Imports Microsoft.Reporting.WinForms

Namespace Report
    Public Class Dialog

        ''' <summary>
        ''' Inside this class, EventArgs means this type, not System.EventArgs.
        ''' </summary>
        Public Class EventArgs
            Inherits System.EventArgs
            Public Tag As Object
        End Class

        Public Event Print(ByVal e As EventArgs)

        Enum DisplayMode
            Normal
            PrintLayout
        End Enum

        ''' <summary>
        ''' WithEvents lets m_frm_Print handle the form's Print event.
        ''' </summary>
        Private WithEvents m_frm As frmReportDialog

        ''' <summary>
        ''' MdiParent is set only when one is supplied; otherwise the form opens on its own.
        ''' </summary>
        Public Sub New(Optional MdiParent As System.Windows.Forms.Form = Nothing)
            MyBase.New()
            m_frm = New frmReportDialog()
            If Microsoft.VisualBasic.IsNothing(MdiParent) = False Then
                m_frm.MdiParent = MdiParent
            End If

        End Sub

        Public Sub New(Title As String, Optional MdiParent As System.Windows.Forms.Form = Nothing)
            Me.New(MdiParent)
            m_frm.Title = Title
        End Sub

        Public Sub New(Title As String, DataSource As List(Of DataSourceObject), Optional MdiParent As System.Windows.Forms.Form = Nothing)
            Me.New(Title, MdiParent)
            m_frm.DataSource = DataSource
        End Sub

        ''' <summary>
        ''' The chain sets title and data source first, then the report path.
        ''' </summary>
        Public Sub New(Title As String, DataSource As List(Of DataSourceObject), ReportPath As String, Optional MdiParent As System.Windows.Forms.Form = Nothing)
            Me.New(Title, DataSource, MdiParent)
            m_frm.ReportPath = ReportPath
        End Sub

        ''' <summary>
        ''' Parameters are applied last, once the report path is already set on the viewer.
        ''' </summary>
        Public Sub New(Title As String, DataSource As List(Of DataSourceObject), ReportPath As String, Parameters As List(Of ReportParameter), Optional MdiParent As System.Windows.Forms.Form = Nothing)
            Me.New(Title, DataSource, ReportPath, MdiParent)
            m_frm.SetParameters = Parameters
        End Sub

        Public Property Title As String
            Get
                Return m_frm.Title
            End Get
            Set(value As String)
                m_frm.Title = value
            End Set
        End Property

        ''' <summary>
        ''' The form reads this list only on Load, so a change after showing is not passed to the
        ''' viewer.
        ''' </summary>
        Public Property DataSourceValue As List(Of DataSourceObject)
            Get
                Return m_frm.DataSource
            End Get
            Set(value As List(Of DataSourceObject))
                m_frm.DataSource = value
            End Set
        End Property

        Public WriteOnly Property ReportPath As String
            Set(value As String)
                m_frm.ReportPath = value
            End Set
        End Property

        ''' <summary>
        ''' Forwarded through the form to the viewer's SetDisplayMode.
        ''' </summary>
        Public WriteOnly Property SetDisplayMode As DisplayMode
            Set(value As DisplayMode)
                m_frm.SetDisplayMode = value
            End Set
        End Property

        Public WriteOnly Property SetParameters As List(Of ReportParameter)
            Set(value As List(Of ReportParameter))
                m_frm.SetParameters = value
            End Set
        End Property

        ''' <summary>
        ''' The form's Load sets zoom to 100 percent, which overwrites any value set before showing.
        ''' </summary>
        Public Property ZoomPercent As Integer
            Get
                Return m_frm.ZoomPercent
            End Get
            Set(value As Integer)
                m_frm.ZoomPercent = value
            End Set
        End Property

        Public Property WindowState As FormWindowState
            Get
                Return m_frm.WindowState
            End Get

            Set(value As FormWindowState)
                m_frm.WindowState = value
            End Set
        End Property

        ''' <summary>
        ''' Opens without blocking; the tag is kept for the Print event.
        ''' </summary>
        Public Sub Show(Optional ByVal Tag As Object = Nothing)
            With m_frm
                .Tag = Tag
                .Show()
            End With
        End Sub

        ''' <summary>
        ''' Blocks until the form closes and returns its result.
        ''' </summary>
        Public Function ShowDialog(Optional ByVal Tag As Object = Nothing) As DialogResult
            With m_frm
                .Tag = Tag
                Return .ShowDialog()
            End With
        End Function


        ''' <summary>
        ''' Print is raised only when a tag was passed to Show or ShowDialog.
        ''' </summary>
        Private Sub m_frm_Print(ByVal Tag As Object) Handles m_frm.Print
            If Microsoft.VisualBasic.IsNothing(Tag) = False Then
                Dim oE As New EventArgs
                oE.Tag = Tag
                RaiseEvent Print(oE)
            End If
        End Sub
    End Class
End Namespace
