' A status row control that shows an icon, a text label and, while an operation is in progress, a
' progress bar with its value. All state lives in fields, and Render rebuilds the label and bar
' from them on each call. The constructor, resize and font changes, and the Value and Status
' setters all call Render. Text, ErrorMessage, DoneImage and the progress bounds are only stored,
' so they take effect on the next Render. The owning collection numbers each item through Index.
Namespace PregressList
    Public Class ProgressListItem
        Inherits UserControl

        ''' <summary>
        ''' Render chooses the icon and tooltip from this value, and only Progress adds a bar.
        ''' </summary>
        Enum ItemStatus
            Progress
            Done
            Abort
            None
        End Enum

        #Region "Variables"
        ''' <summary>
        ''' The row height; the constructor makes the picture box square with this side, so icons
        ''' sit in a 20 by 20 box.
        ''' </summary>
        Const PROGRESS_HEIGHT As Integer = 20
        Protected m_PictureBox As New PictureBox
        Protected m_Tooltip As New ToolTip
        ''' <summary>
        ''' The constructor always overwrites this with the status it is given.
        ''' </summary>
        Protected m_Status As ItemStatus = ItemStatus.Done
        Protected m_value As Integer = 0
        Protected m_ErrorMessage As String = ""
        Protected m_text As String
        ''' <summary>
        ''' Stays -1 until the collection assigns the item's position in AddItem.
        ''' </summary>
        Protected m_Index As Integer = (-1)
        Private m_ProgressList As ProgressList
        Private m_Id As Object
        Private m_DoneImage As System.Drawing.Image = Nothing
        Private m_ProgressMinimum As Integer = 0
        Private m_ProgressMaximum As Integer = 100
        #End Region

        #Region "Costructor"

        ''' <summary>
        ''' The picture box is sized before the first Render, because the label and bar are placed
        ''' from its width.
        ''' </summary>
        Public Sub New(status As ItemStatus, ProgressList As ProgressList)

            m_ProgressList = ProgressList
            InitializeComponent()

            'constructor
            Me.Height = PROGRESS_HEIGHT
            m_PictureBox.Height = Me.Height
            ' The box is as tall as the row but starts 2 pixels down.
            m_PictureBox.Top = 2
            m_PictureBox.Left = 0
            m_PictureBox.Width = Me.Height
            m_PictureBox.SizeMode = PictureBoxSizeMode.CenterImage

            m_Status = status
            Me.Render()
        End Sub
        #End Region

        #Region "Events"
        ''' <summary>
        ''' Label and bar widths come from Me.Width and the label height from Me.Height, so any size
        ''' change needs a fresh layout.
        ''' </summary>
        Private Sub Control_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
            Render()
        End Sub

        Private Sub Control_FontChanged(sender As Object, e As EventArgs) Handles MyBase.FontChanged
            Render()
        End Sub
        #End Region

        #Region "Property"
        ''' <summary>
        ''' Overloads hides the settable Size only when the item is reached through this type; a
        ''' UserControl reference still sees the base property.
        ''' </summary>
        Public Overloads ReadOnly Property Size As System.Drawing.Size
            Get
                Return MyBase.Size
            End Get
        End Property

        ''' <summary>
        ''' The setter clamps to the current bounds, then forces an immediate repaint with Refresh;
        ''' with bounds 0 and 100, setting 150 stores 100.
        ''' </summary>
        Public Property Value As Int16
            Get
                Value = Convert.ToInt16(m_value)
            End Get
            Set(newvalue As Int16)
                If newvalue < m_ProgressMinimum Then newvalue = m_ProgressMinimum
                If newvalue > m_ProgressMaximum Then newvalue = m_ProgressMaximum
                m_value = newvalue
                Render()
                Refresh()
            End Set
        End Property

        Public Property Status As ItemStatus
            Get
                Return m_Status
            End Get
            Set(newvalue As ItemStatus)
                m_Status = newvalue
                Render()
            End Set
        End Property

        ''' <summary>
        ''' Only stores the text, and the base control text is never changed; the label shows it
        ''' after the next Render.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return m_text
            End Get
            Set(newvalue As String)
                m_text = newvalue
            End Set
        End Property

        ''' <summary>
        ''' Read only when Render builds the Abort tooltip, so set it before setting Status to
        ''' Abort.
        ''' </summary>
        Public Property ErrorMessage As String
            Get
                Return m_ErrorMessage
            End Get
            Set(value As String)
                m_ErrorMessage = value
            End Set
        End Property

        ''' <summary>
        ''' Remove in the collection relies on this matching the item's position.
        ''' </summary>
        Friend Property Index As Integer
            Get
                Return m_Index
            End Get
            Set(value As Integer)
                m_Index = value
            End Set
        End Property

        Public Property Id As Object
            Get
                Return m_Id
            End Get
            Set(value As Object)
                m_Id = value
            End Set
        End Property

        ''' <summary>
        ''' When set, replaces the default OK icon for Done rows at the next Render.
        ''' </summary>
        Public Property DoneImage As System.Drawing.Image
            Get
                Return m_DoneImage
            End Get
            Set(value As System.Drawing.Image)
                m_DoneImage = value
            End Set
        End Property

        ''' <summary>
        ''' Changing a bound neither re-clamps the stored value nor re-renders.
        ''' </summary>
        Public Property ProgressMinimum As Integer
            Get
                Return m_ProgressMinimum
            End Get
            Set(value As Integer)
                m_ProgressMinimum = value
            End Set
        End Property

        Public Property ProgressMaximum As Integer
            Get
                Return m_ProgressMaximum
            End Get
            Set(value As Integer)
                m_ProgressMaximum = value
            End Set
        End Property
        #End Region

        ''' <summary>
        ''' Rebuilds the children: it keeps the picture box, adds a label filling the space to its
        ''' right, then sets icon and tooltips by status. For Progress it shrinks the label to a
        ''' 50-pixel value readout and places the bar after it.
        ''' </summary>
        Public Sub Render()
            ' Each call discards the label and bar and creates new ones, so never keep references
            ' to them between renders. The old ones are released; the picture box stays.
            For Each old As Control In Me.Controls.OfType(Of Control).ToArray()
                If old IsNot m_PictureBox Then old.Dispose()
            Next
            Me.Controls.Clear()
            Me.Controls.Add(m_PictureBox)
            Dim oLbl As New Label
            oLbl.AutoSize = False
            oLbl.Height = Me.Height
            ' For a width of 300 the label starts at 22 and is 278 wide.
            oLbl.Width = Me.Width - m_PictureBox.Width - 2
            oLbl.Top = 0
            oLbl.Left = m_PictureBox.Width + 2
            oLbl.TextAlign = ContentAlignment.MiddleLeft
            oLbl.Text = m_text
            oLbl.BackColor = Color.Transparent
            Me.Controls.Add(oLbl)
            Select Case m_Status
                Case ItemStatus.Abort
                    m_PictureBox.Image = My.Resources.Warning
                    ' The Abort tooltip puts ErrorMessage on the line after its fixed text.
                    m_Tooltip.SetToolTip(oLbl, "Operazione non effettuata per la seguente ragione: " & vbNewLine & m_ErrorMessage)
                Case ItemStatus.Done
                    ' Done uses DoneImage if one is set, otherwise the OK resource.
                    If IsNothing(m_DoneImage) = False Then
                        m_PictureBox.Image = m_DoneImage
                    Else
                        m_PictureBox.Image = My.Resources.OK
                    End If

                    m_Tooltip.SetToolTip(oLbl, "Operazione effettuata con successo.")
                Case ItemStatus.None
                    m_PictureBox.Image = My.Resources.play_options
                    m_Tooltip.SetToolTip(oLbl, "Operazione non effettuata.")
                Case ItemStatus.Progress
                    m_PictureBox.Image = My.Resources.Play
                    m_Tooltip.SetToolTip(oLbl, "Operazione in corso, attendere...")
                    Dim oPrBar As New ProgressBar
                    m_Tooltip.SetToolTip(oPrBar, "Operazione in corso, attendere...")
                    oPrBar.Minimum = m_ProgressMinimum
                    oPrBar.Maximum = m_ProgressMaximum
                    ' The value must lie within the bounds just set on the bar, or the bar rejects
                    ' it; bounds changed after Value was set are met here.
                    oPrBar.Value = Math.Min(Math.Max(m_value, m_ProgressMinimum), m_ProgressMaximum)
                    oPrBar.Height = Me.Height
                    ' The bar starts 52 pixels past the icon, after the 50-pixel label and a
                    ' 2-pixel gap; at width 300 it starts at 72 and is 228 wide.
                    oPrBar.Width = Me.Width - m_PictureBox.Width - 52
                    oPrBar.Top = 0
                    oPrBar.Left = m_PictureBox.Width + 52
                    Me.Controls.Add(oPrBar)
                    ' Z-order keeps the transparent label above the bar.
                    oPrBar.SendToBack()
                    ' Shows the clamped raw value, not a share of the range: with bounds 0 and
                    ' 200, a value of 100 shows "100 %".
                    oLbl.Text = oPrBar.Value & " %"
                    oLbl.Width = 50
                    oLbl.TextAlign = ContentAlignment.MiddleCenter
            End Select
            oLbl.BringToFront()
        End Sub
    End Class
End Namespace
