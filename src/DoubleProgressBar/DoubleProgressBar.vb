' Paints two stacked, segmented progress bars with an optional caption panel on the left. Each
' bar's range and value come from a BarStyle and the caption from a TextStyle. Their Refresh
' events, the control's own setters and resizing all call Refresh, so every change leads to a full
' repaint in the Paint handler. Paint reserves the caption width, fills the bar area, draws the
' border and splits the inner height between the two bars. It then fills each bar as 8-pixel
' blocks on a 10-pixel pitch, followed by one partial block. When SyncTopAndBottom is set, the top
' bar takes the whole inner height and the bottom bar is not drawn.
Option Strict Off
Imports fenlaVio.Windows.Form.DoubleProgressBar
Imports System.Drawing

Namespace DoubleProgressBar
    <System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.ProgressBar)), _
    System.ComponentModel.DefaultProperty("TextStyle")> _
    Public Class DoubleProgressBar
        Inherits System.Windows.Forms.UserControl

#Region "Private Member"
        ''' <summary>
        ''' Because the field is WithEvents, assigning a new BarStyle through the property moves the
        ''' Refresh handler to the new instance automatically.
        ''' </summary>
        Private WithEvents m_BarTopStyle As BarStyle
        Private WithEvents m_BarBottomStyle As BarStyle
        Private WithEvents m_TextStyle As TextStyle
        Private m_BarBackColor As Color
        Private m_BorderColor As Color
        ''' <summary>
        ''' When True, only the top bar is painted, and it uses the full inner height.
        ''' </summary>
        Private m_SyncTopAndBottom As Boolean
#End Region


#Region "Proprietà "

        Public Property BorderColor() As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal Value As Color)
                m_BorderColor = Value
                Refresh()
            End Set
        End Property


        Public Property SyncTopAndBottom() As Boolean
            Get
                Return m_SyncTopAndBottom
            End Get
            Set(ByVal Value As Boolean)
                m_SyncTopAndBottom = Value
                Refresh()
            End Set
        End Property


        ''' <summary>
        ''' Content serialization makes the designer write out the nested BarStyle properties
        ''' instead of replacing the object.
        ''' </summary>
        <System.ComponentModel.Description("Determina lo stile della barra di progressione superiore"), _
        System.ComponentModel.DesignerSerializationVisibility( _
            System.ComponentModel.DesignerSerializationVisibility.Content)> _
        Public Property BarTopStyle() As BarStyle
            Get
                Return m_BarTopStyle
            End Get
            Set(ByVal Value As BarStyle)
                m_BarTopStyle = Value
                Refresh()
            End Set
        End Property

        <System.ComponentModel.Description("Determina lo stile della barra di progressione inferiore"), _
       System.ComponentModel.DesignerSerializationVisibility( _
           System.ComponentModel.DesignerSerializationVisibility.Content)> _
       Public Property BarBottomStyle() As BarStyle
            Get
                Return m_BarBottomStyle
            End Get
            Set(ByVal Value As BarStyle)
                m_BarBottomStyle = Value
                Refresh()
            End Set
        End Property

        <System.ComponentModel.Description("Determina lo stile dello testo"), _
        System.ComponentModel.DesignerSerializationVisibility( _
            System.ComponentModel.DesignerSerializationVisibility.Content)> _
        Public Property TextStyle() As TextStyle
            Get
                Return m_TextStyle
            End Get
            Set(ByVal Value As TextStyle)
                m_TextStyle = Value
                Refresh()
            End Set
        End Property

        Public Property BarBackColor() As Color
            Get
                Return m_BarBackColor
            End Get
            Set(ByVal Value As Color)
                m_BarBackColor = Value
                Refresh()
            End Set
        End Property

#End Region


#Region "Eventi"

        ''' <summary>
        ''' Any style change repaints the whole control; Refresh invalidates and paints immediately.
        ''' </summary>
        Private Sub m_BarTopStyle_Refresh() Handles m_BarTopStyle.Refresh
            Refresh()
        End Sub
        Private Sub m_BarBottomStyle_Refresh() Handles m_BarBottomStyle.Refresh
            Refresh()
        End Sub
        Private Sub m_TextStyle_Refresh() Handles m_TextStyle.Refresh
            Refresh()
        End Sub

        ''' <summary>
        ''' Layout is recomputed in Paint from the current size, so a resize only needs a repaint.
        ''' </summary>
        Private Sub DoubleProgressBar_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
            Refresh()
        End Sub
#End Region


#Region "Constructor"

        Public Sub New()
            MyBase.New()

            m_BarTopStyle = New BarStyle
            m_BarBottomStyle = New BarStyle
            m_TextStyle = New TextStyle
            m_BarBackColor = Color.White
            m_BorderColor = Color.Black
            m_SyncTopAndBottom = False

            InitializeComponent()

            m_BarTopStyle.Color = Color.FromArgb(77, 138, 249)
            ' Max is set before Value because Value's setter clamps to the current Max, which
            ' starts at 0. In the other order Value would be left at 0.
            m_BarTopStyle.Max = 1000
            m_BarTopStyle.Value = 800
            m_BarBottomStyle.Color = Color.FromArgb(57, 149, 25)
            m_BarBottomStyle.Max = 400
            m_BarBottomStyle.Value = 100
        End Sub

#End Region

#Region "Funzioni Private"

        ''' <summary>
        ''' Returns the pixel width reserved for the caption. With AutoSize on, it measures Caption
        ''' in the control's Font, rounds and adds 1 pixel. Otherwise it uses the fixed
        ''' TextStyle.Width, or 0 if the caption is empty.
        ''' </summary>
        Private Function GetTextWidth() As Integer
            Dim CharsFitted As Integer
            Dim LinesFitted As Integer
            Dim w As Integer = 0

            If m_TextStyle.AutoSize Then
                ' Voglio 1000 pixel a disposizione per scrivere sulla stessa linea
                Dim LayoutArea As New SizeF(0, 1000)

                Dim sf As New StringFormat
                ' A separate Graphics is created just for measuring and disposed below; it is not
                ' the one Paint receives.
                Dim g As Graphics = CreateGraphics()
                Dim s1 As New SizeF

                ' misura lo spazio occupato dallo testo
                s1 = g.MeasureString(m_TextStyle.Caption, Font, LayoutArea, sf, _
                    CharsFitted, LinesFitted)

                ' recupera la larghezza in pixels
                w = CInt(s1.Width) + 1

                ' bye
                sf.Dispose()
                g.Dispose()
                g = Nothing
            Else
                If m_TextStyle.Caption <> String.Empty Then
                    w = m_TextStyle.Width
                Else
                    w = 0
                End If
            End If

            GetTextWidth = w
        End Function

        ''' <summary>
        ''' All positions are derived from Width and Height on every call. TextX and TextY start at
        ''' the top-left corner for the border and are later reused as the drawing position of each
        ''' bar block.
        ''' </summary>
        Private Sub DoubleProgressBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

            Dim p As New Pen(m_BorderColor)
            Dim ThisWidth As Integer
            Dim ThisHeight As Integer
            Dim TextX As Integer
            Dim TextY As Integer
            Dim TextWidth As Integer
            Dim TBottomY As Integer
            Dim TBottomHeight As Integer
            Dim br As SolidBrush

            ' Assegna Valore Iniziale
            ThisHeight = Height
            ThisWidth = Width
            TextX = 0
            TextY = 0

            If m_TextStyle.Caption <> String.Empty Then

                ' Dove Inizialiamo a dipingere il testo
                If m_TextStyle.AutoSize Then
                    TextWidth = GetTextWidth()
                    ' Storing the measured width does not trigger another paint, because
                    ' TextStyle.Width raises Refresh only when AutoSize is off.
                    m_TextStyle.Width = TextWidth
                Else
                    TextWidth = m_TextStyle.Width
                End If
                ' Voglio 2 pixel di spazio tra il testo e il bordo della progress bar
                Dim r As New RectangleF
                Dim sf As New StringFormat

                ' Where we start painting the text
                r.X = 1
                r.Y = 1
                r.Width = TextWidth
                r.Height = Height - 2

                ' setta l'allineamento dello testo
                sf.Trimming = StringTrimming.EllipsisCharacter
                ' Under Option Strict Off the HeaderAlignmentType value converts to
                ' StringAlignment by number, so Left, Center and Right become Near, Center and
                ' Far.
                sf.Alignment = m_TextStyle.Alignment
                sf.LineAlignment = StringAlignment.Center
                sf.FormatFlags = StringFormatFlags.NoWrap

                Dim ctlBackgroundColor As New SolidBrush(BackColor)
                ' The caption panel is cleared with the control's BackColor, inset 1 pixel inside
                ' the border.
                e.Graphics.FillRectangle(ctlBackgroundColor, r)

                ' Non devo dipingere o solo lo spazio libera o anche il bordo ?
                ctlBackgroundColor.Dispose()
                ctlBackgroundColor = Nothing

                ' Voglio un offset di 2 pixel 
                ' tra il primo carattere dello testo e il vicino Gauge
                TextWidth += 2
                ' After the 2-pixel gap is added, the separator sits just right of the panel. With
                ' a measured width of 50, the line is drawn at x = 51 and TextWidth becomes 52.
                e.Graphics.DrawLine(p, TextX + TextWidth - 1, TextY, TextX + TextWidth - 1, TextY + ThisHeight - 1)

                ' Disegna il testo (l'indicatore di tagli conta ?)
                Dim TextBrush As New SolidBrush(ForeColor)
                ' The caption is drawn into the panel rectangle, vertically centered on one line,
                ' with an ellipsis when it is wider than the panel.
                e.Graphics.DrawString(m_TextStyle.Caption, Font, TextBrush, r, sf)
                ' bye
                sf.Dispose()
                sf = Nothing
                TextBrush.Dispose()
                TextBrush = Nothing
            Else
                ' Nessuno testo, nessuno spazio riservato
                TextWidth = 0
            End If

            ' Riempire il controllo con un rettangolo  
            Dim R2 As Rectangle
            ' The bar background starts where the caption panel and its gap end.
            R2.X = TextWidth
            R2.Y = 0
            R2.Height = Height
            R2.Width = Width

            br = New SolidBrush(m_BarBackColor)
            e.Graphics.FillRectangle(br, R2)

            ' Non devo dipingere o solo lo spazio libera o anche il bordo ?
            br.Dispose()
            br = Nothing

            ' Draw the borders - top, right, left and buttom
            e.Graphics.DrawLine(p, TextX, TextY, TextX + ThisWidth - 1, TextY)
            e.Graphics.DrawLine(p, TextX + ThisWidth - 1, TextY, TextX + ThisWidth - 1, TextY + ThisHeight - 1)
            e.Graphics.DrawLine(p, TextX, TextY, TextX, TextY + ThisHeight - 1)
            e.Graphics.DrawLine(p, TextX, TextY + ThisHeight - 1, TextX + ThisWidth - 1, TextY + ThisHeight - 1)

            ' The inner height leaves 4 pixels for border and padding, then removes TBottomY. For
            ' example, Height 20 gives 20 - 4 - 1 = 15.
            TBottomHeight = ThisHeight - 4
            ' If the remaining height is under 2 pixels (e.g. Height 6 leaves 1), painting stops
            ' with only the caption, background and border drawn.
            TBottomY = 1

            ' Rimuove i margini
            TBottomHeight -= TBottomY

            ' Spazio libero ?
            If TBottomHeight < 2 Then
                ' Niente spazio libero..., usciamo
                Exit Sub
            End If

            ' Altezza dispari ?
            If TBottomHeight Mod 2 <> 0 Then
                ' An odd inner height drops a pixel, and TBottomY = 2 marks that case: the top bar
                ' gets the pixel back and the bottom bar gives one up. With Height 20, 15 becomes
                ' 14 and is halved to 7, so the top bar is 8 tall. With Height 21 the inner height
                ' is 16, so both bars are 8 tall. In synchronized mode the split is skipped and
                ' the top bar uses Height - 4.
                TBottomY = 2
                TBottomHeight -= 1
            End If

            ' Syncronizza le due barre ?
            If m_SyncTopAndBottom = True Then
                ' Uso tutto lo Spazio disponibile
                TBottomHeight = ThisHeight - 4
            Else

                ' Qui uso lo spazio Libero
                TBottomHeight = CInt(TBottomHeight / 2)
                ' Se TBottomY è dispari lo Spazio era superiore
                If TBottomY = 2 Then TBottomHeight += 1
            End If

            ' Calcola il numero di graphics components
            ' disponibile nel Top e negli altri Bottoms
            Dim FullWidth As Integer = ThisWidth - TextWidth - 4
            ' Each block is 8 pixels wide plus a 2-pixel gap, so the block count is the usable
            ' width divided by 10, floored. For example, Width 200 with TextWidth 52 gives
            ' FullWidth 144 and 14 blocks.
            Dim ComponentsCount As Integer = CInt(Math.Floor(FullWidth / 10))

            ' Barra Superiore 
            If (m_BarTopStyle.Max - m_BarTopStyle.Min > 0) Then

                ' Percentage is the filled fraction of the range; Min 0, Max 1000 and Value 800
                ' give 0.8. The bar is skipped when Max does not exceed Min, which also avoids
                ' dividing by zero.
                Dim Percentage As Double = (m_BarTopStyle.Value - m_BarTopStyle.Min) / (m_BarTopStyle.Max - m_BarTopStyle.Min)
                ' CInt rounds to nearest with ties to even: 0.8 × 144 = 115.2 gives 115 pixels,
                ' and 0.8 × 14 = 11.2 gives 11 blocks.
                Dim PixelCount As Integer = CInt(Percentage * FullWidth)
                Dim BarCount As Integer = CInt(Percentage * ComponentsCount)
                ' Set when the full blocks cover fewer pixels than PixelCount. With the numbers
                ' above, 110 < 115, so a partial block follows.
                Dim HasMiddleBar As Boolean = False
                Dim MiddleWidth As Integer
                Dim LastBar As Integer

                ' Voglio 10 pixels max per componente
                If (BarCount * 10) < PixelCount Then HasMiddleBar = True

                If m_TextStyle.Caption = String.Empty Then
                    ' Blocks start 2 pixels right of the separator when there is a caption, or at
                    ' x 3 when there is none, since TextWidth is then 0.
                    TextX = 3 + TextWidth
                Else
                    TextX = 2 + TextWidth
                End If

                ' The top bar starts 2 pixels below the top edge, inside the border.
                TextY = 2

                ' Barra Superiore
                br = New SolidBrush(m_BarTopStyle.Color)

                ' Imposta il background grad
                Dim areaBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush( _
                                New Point(0, 0), _
                                New Point(0, TBottomHeight), _
                                m_BarTopStyle.Color, _
                                Color.FromArgb(178, 204, 250))

                ' Dipinge incluso ogni barra piena
                For i As Integer = 1 To BarCount

                    ' Definisce la barra
                    Dim r As New Rectangle(TextX, TextY, 8, TBottomHeight)

                    ' Dipinge
                    If m_BarTopStyle.Gradient = True And TBottomHeight >= 6 Then
                        ' The gradient runs vertically from the bar color to a fixed second color
                        ' over TBottomHeight pixels. It is used only when Gradient is set and the
                        ' bar is at least 6 pixels tall; otherwise the flat brush is used.
                        e.Graphics.FillRectangle(areaBrush, r)
                    Else
                        e.Graphics.FillRectangle(br, r)
                    End If

                    ' Imposta le coordinate della prossima barra
                    TextX += 10
                Next

                If HasMiddleBar = True Then

                    ' Dimensions
                    LastBar = BarCount * 10
                    ' The partial block fills what is left after the full blocks, minus a 2-pixel
                    ' gap: 115 - 110 - 2 = 3 pixels wide, drawn right after the last full block.
                    MiddleWidth = PixelCount - LastBar - 2

                    ' Render Middle Gradient Background
                    If MiddleWidth > 0 Then

                        ' Defines the bar
                        Dim r As New Rectangle(TextX, TextY, MiddleWidth, TBottomHeight)

                        ' Now paint it
                        If m_BarTopStyle.Gradient = True And TBottomHeight >= 6 Then
                            e.Graphics.FillRectangle(areaBrush, r)
                        Else
                            e.Graphics.FillRectangle(br, r)
                        End If

                    End If
                End If
            End If

            ' Bye bye, non abbiamo spazio inferiore
            If m_SyncTopAndBottom = True Then
                ' In synchronized mode the top bar already filled the full inner height, so
                ' painting stops here.
                Exit Sub
            End If

            '---------------------------
            ' Seconda Barra
            '---------------------------
            If (m_BarBottomStyle.Max - m_BarBottomStyle.Min > 0) Then

                ' The bottom bar repeats the top bar's arithmetic with its own style, but reuses
                ' FullWidth and ComponentsCount so both bars share the same block grid.
                br = New SolidBrush(m_BarBottomStyle.Color)

                Dim Percentage As Double = (m_BarBottomStyle.Value - m_BarBottomStyle.Min) / (m_BarBottomStyle.Max - m_BarBottomStyle.Min)
                Dim PixelCount As Integer = CInt(Percentage * FullWidth)
                Dim BarCount As Integer = CInt(Percentage * ComponentsCount)
                Dim HasMiddleBar As Boolean = False
                Dim MiddleWidth As Integer
                Dim LastBar As Integer

                ' Voglio 10 pixels max per componente
                If (BarCount * 10) < PixelCount Then
                    HasMiddleBar = True
                End If

                If m_TextStyle.Caption = String.Empty Then
                    TextX = 3 + TextWidth
                Else
                    TextX = 2 + TextWidth
                End If

                ' La sezione inferiore inizia lì dove la superiore finisce  
                TextY = TBottomHeight + 3

                ' Rimozione spazio per il bordo ?
                If TBottomY = 2 Then
                    ' The bottom bar starts 3 pixels below the top bar's height, leaving a 1-pixel
                    ' gap after the top bar. When the height was odd, the extra pixel given to the
                    ' top bar is taken back here. With Height 20 the top bar covers y 2 to 9 and
                    ' the bottom bar starts at y 11 with height 7, ending before the bottom border
                    ' at y 19.
                    TBottomHeight -= 1
                End If

                ' Imposta il background grad
                Dim areaBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush( _
                                New Point(0, 0), _
                                New Point(0, TBottomHeight), _
                                m_BarBottomStyle.Color, _
                                Color.FromArgb(69, 236, 11))

                ' Render Full Components
                For i As Integer = 1 To BarCount

                    ' Define bar
                    Dim r As New Rectangle(TextX, TextY, 8, TBottomHeight)

                    ' Paint
                    If m_BarBottomStyle.Gradient = True And TBottomHeight >= 6 Then
                        ' Same rule as the top bar: gradient only when enabled and at least 6
                        ' pixels tall, here with its own fixed end color.
                        e.Graphics.FillRectangle(areaBrush, r)
                    Else
                        e.Graphics.FillRectangle(br, r)
                    End If

                    ' Set coordinates for next bar
                    TextX += 10
                Next

                If HasMiddleBar = True Then

                    ' Dimensions
                    LastBar = BarCount * 10
                    ' Same partial-block arithmetic as the top bar, based on the bottom bar's own
                    ' PixelCount and BarCount.
                    MiddleWidth = PixelCount - LastBar - 2

                    ' Render Middle Gradient Background
                    If MiddleWidth > 0 Then

                        ' Define bar
                        Dim r As New Rectangle(TextX, TextY, MiddleWidth, TBottomHeight)

                        ' Paint
                        If m_BarBottomStyle.Gradient = True And TBottomHeight >= 6 Then
                            e.Graphics.FillRectangle(areaBrush, r)
                        Else
                            e.Graphics.FillRectangle(br, r)
                        End If

                    End If
                End If
            End If
        End Sub

#End Region
    End Class
End Namespace
