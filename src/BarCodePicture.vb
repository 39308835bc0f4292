' User control that draws its Code text as a Code 39 barcode, with an optional header above and
' the code in text below. DrawGraphic does all of the drawing, and painting, printing and Save all
' call it at the control's own size. Each property setter, font change, resize and Refresh event
' from a style object calls Refresh, so any change is redrawn at once. Print hands the
' PrintDocument to a PrintDialog, and the PrintPage handler draws onto the printer's Graphics.
Option Explicit On
Option Strict Off

Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Windows.Forms.PrintDialog
Imports fenlaVio.Windows.Form.MessageBox

<DefaultProperty("Code")> _
Partial Public Class BarCodePicture
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"
    Protected WithEvents m_PrtDocument As New PrintDocument
    '------------------------------------------------------------
    Protected m_Code As String = "1234567890"
    '------------------------------------------------------------
    'Generali
    Protected WithEvents m_MarginStyle As New Drawing.Style.BarCodePicture.MarginStyle
    ''' <summary>
    ''' Declared WithEvents so that each style's Refresh event, raised when that style changes,
    ''' repaints the control through the handlers below.
    ''' </summary>
    Protected WithEvents m_HeaderStyle As New Drawing.Style.BarCodePicture.HeaderStyle
    Protected WithEvents m_FooterStyle As New Drawing.Style.BarCodePicture.FooterStyle
    '------------------------------------------------------------
    'Lettere
    Protected m_Align As StringAlignment = StringAlignment.Center
    '------------------------------------------------------------
    Protected m_Weight As Drawing.Format.Common.Weight = Drawing.Format.Common.Weight.Normal
#End Region

#Region "Properties"
    Public Property Code() As String
        Get
            Return m_Code
        End Get
        Set(ByVal value As String)
            m_Code = value
            Me.Refresh()
        End Set
    End Property
    Public Property Align() As StringAlignment
        Get
            Return m_Align
        End Get
        Set(ByVal value As StringAlignment)
            m_Align = value
            Me.Refresh()
        End Set
    End Property
    Public Property Weight() As Drawing.Format.Common.Weight
        Get
            Return m_Weight
        End Get
        Set(ByVal value As Drawing.Format.Common.Weight)
            m_Weight = value
            Me.Refresh()
        End Set
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    <Description("Determina lo stile del margine.")> _
    Public Property MarginStyle() As Drawing.Style.BarCodePicture.MarginStyle
        Get
            Return m_MarginStyle
        End Get
        Set(ByVal value As Drawing.Style.BarCodePicture.MarginStyle)
            ' Because the field is WithEvents, assigning a new style moves the Refresh handler
            ' onto the new object, but this setter does not repaint by itself.
            m_MarginStyle = value
        End Set
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    <Description("Determina lo stile dell'intestazione.")> _
    Public Property HeaderStyle() As Drawing.Style.BarCodePicture.HeaderStyle
        Get
            Return m_HeaderStyle
        End Get
        Set(ByVal value As Drawing.Style.BarCodePicture.HeaderStyle)
            m_HeaderStyle = value
        End Set
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    <Description("Determina lo stile del piè.")> _
    Public Property FooterStyle() As Drawing.Style.BarCodePicture.FooterStyle
        Get
            Return m_FooterStyle
        End Get
        Set(ByVal value As Drawing.Style.BarCodePicture.FooterStyle)
            m_FooterStyle = value
        End Set
    End Property
#End Region

    Sub New()
        MyBase.New()
        InitializeComponent()
        ' Overrides the 29-pixel height set by InitializeComponent.
        Me.Height = 50
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'BarCodePicture
        '
        Me.Name = "BarCodePicture"
        Me.Size = New System.Drawing.Size(258, 29)
        Me.ResumeLayout(False)

    End Sub

    Private Sub m_MarginStyle_Refresh() Handles m_MarginStyle.Refresh
        Me.Refresh()
    End Sub
    Private Sub m_HeaderStyle_Refresh() Handles m_HeaderStyle.Refresh
        Me.Refresh()
    End Sub
    Private Sub m_FooterStyle_Refresh() Handles m_FooterStyle.Refresh
        Me.Refresh()
    End Sub
    Private Sub Control_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        Me.Refresh()
    End Sub
    Private Sub Control_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub
#Region "Method"
    Public Sub Print()
        Try
            Dim d As New System.Windows.Forms.PrintDialog
            d.Document = Me.m_PrtDocument
            ' The page is only printed when the user confirms the dialog; PrintPage then draws it
            ' through DrawGraphic.
            If d.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                d.Document.Print()
            End If
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub
    Public Sub Save(ByVal filename As String)
        Try
            ' The bitmap has the control's current size, so the saved image matches what is on
            ' screen.
            Dim b As New Bitmap(Me.Width, Me.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim g As Graphics = Graphics.FromImage(b)
            g.FillRectangle(System.Drawing.Brushes.White, 0, 0, Me.Width, Me.Height)
            Me.DrawGraphic(g)
            b.Save(filename)
            ' The Graphics and Bitmap are disposed only on success, because this line is skipped
            ' if an earlier step throws.
            g.Dispose() : b.Dispose()
        Catch ex As Exception
            Dialog.Show(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Draws Code in Code 39 into the control's size: the header above the bars, the code below
    ''' them, inside the margins and placed by Align. Each character is nine elements, bars and
    ''' spaces in turn from a bar, 1 wide (three narrow) and 0 narrow, with a narrow space
    ''' between characters; Weight is the narrow width. A character outside the alphabet draws
    ''' a warning in place of the bars.
    ''' </summary>
    Private Sub DrawGraphic(ByVal g As Graphics)
        ' Margins are cut from the control's own size, not from a printed page's bounds.
        Dim area As New Rectangle(m_MarginStyle.Left, m_MarginStyle.Top, Me.Width - m_MarginStyle.Left - m_MarginStyle.Right, Me.Height - m_MarginStyle.Top - m_MarginStyle.Bottom)
        Dim format As New StringFormat With {.Alignment = m_Align}
        g.FillRectangle(New SolidBrush(Me.BackColor), 0, 0, Me.Width, Me.Height)
        If m_HeaderStyle.Visible Then
            Dim h As Integer = CInt(Math.Ceiling(g.MeasureString(m_HeaderStyle.Text, m_HeaderStyle.Font).Height))
            g.DrawString(m_HeaderStyle.Text, m_HeaderStyle.Font, New SolidBrush(m_HeaderStyle.Color), New RectangleF(area.Left, area.Top, area.Width, h), format)
            ' The header takes its measured height from the top of the area, so the bars start
            ' below it.
            area.Y += h : area.Height -= h
        End If
        If m_FooterStyle.Visible Then
            Dim h As Integer = CInt(Math.Ceiling(g.MeasureString(m_Code, m_FooterStyle.Font).Height))
            ' The bars' area is shortened first, and the footer is then drawn just under its new
            ' bottom, so the bars end where the code text begins.
            area.Height -= h
            g.DrawString(m_Code, m_FooterStyle.Font, New SolidBrush(m_FooterStyle.Color), New RectangleF(area.Left, area.Bottom, area.Width, h), format)
        End If

        ' The asterisks are the start and stop characters that frame every symbol.
        Dim text As String = "*" & m_Code.ToUpper() & "*"
        For Each c As Char In m_Code.ToUpper()
            ' Only the code itself is checked here: '*' is in the alphabet, so IndexOf would not
            ' reject it, and it is refused separately because it is reserved for the frame.
            If c = "*"c OrElse alphabet39.IndexOf(c) < 0 Then
                g.DrawString("Carattere non valido: " & c, Me.Font, Brushes.Red, area, format)
                Exit Sub
            End If
        Next
        ' A character takes 6 narrow and 3 wide elements plus the narrow space after it.
        Dim units As Integer = text.Length * 16 - 1
        ' Weight is narrowed so that the whole symbol fits the area. For example, the default code
        ' '1234567890' gives 12 characters once framed and 191 units, so a 200-pixel area allows
        ' 200 \ 191 = 1 pixel per narrow element. The result is never below 1.
        Dim narrow As Integer = Math.Max(1, Math.Min(CInt(m_Weight), area.Width \ units))
        Dim x As Integer = area.Left
        ' With the example above, centring starts the bars (200 - 191) \ 2 = 4 pixels to the right
        ' of the area's left edge; Far puts the 9 spare pixels on the left.
        If m_Align = StringAlignment.Center Then x += (area.Width - units * narrow) \ 2
        If m_Align = StringAlignment.Far Then x += area.Width - units * narrow
        Dim bar As New SolidBrush(Me.ForeColor)
        For Each c As Char In text
            ' Every character was validated above, so the index is found, and it selects the
            ' pattern at the same position in coded39Char.
            Dim pattern As String = coded39Char(alphabet39.IndexOf(c))
            For i As Integer = 0 To 8
                Dim w As Integer = If(pattern(i) = "1"c, 3 * narrow, narrow)
                ' Elements at even positions are bars and are filled. Elements at odd positions
                ' are spaces, which only move x and leave the background showing.
                If i Mod 2 = 0 Then g.FillRectangle(bar, x, area.Top, w, area.Height)
                x += w
            Next
            ' A narrow gap separates characters; the last one adds width after the stop character
            ' but is not counted in units.
            x += narrow
        Next
    End Sub


    Private Sub m_PrtDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrtDocument.PrintPage
        Me.DrawGraphic(e.Graphics)
    End Sub
    Private Sub Control_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Me.DrawGraphic(e.Graphics)
    End Sub

    ''' <summary>
    ''' Each character's position here must match the position of its pattern in coded39Char.
    ''' </summary>
    Private alphabet39 As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%*"
    Private coded39Char As String() = _
    {"000110100", _
         "100100001", _
         "001100001", _
         "101100000", _
         "000110001", _
         "100110000", _
         "001110000", _
         "000100101", _
         "100100100", _
         "001100100", _
         "100001001", _
         "001001001", _
         "101001000", _
         "000011001", _
         "100011000", _
         "001011000", _
         "000001101", _
         "100001100", _
         "001001100", _
         "000011100", _
         "100000011", _
         "001000011", _
         "101000010", _
         "000010011", _
         "100010010", _
         "001010010", _
         "000000111", _
         "100000110", _
         "001000110", _
         "000010110", _
         "110000001", _
         "011000001", _
         "111000000", _
         "010010001", _
         "110010000", _
         "011010000", _
         "010000101", _
         "110000100", _
         "011000100", _
         "010101000", _
         "010100010", _
         "010001010", _
         "000101010", _
         "010010100"}

End Class
