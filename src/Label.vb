' A Label whose FixedSingle border is drawn in a configurable BorderColor. WndProc consumes
' message &H85 and paints a one-pixel rectangle on the window DC instead of letting the base label
' handle it. Other border styles and all other messages go through unchanged.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms.Form

<ToolboxBitmap(GetType(System.Windows.Forms.Label))> _
Public Class Label
    Inherits System.Windows.Forms.Label

#Region "Variables"

    Private m_BorderColor As System.Drawing.Color = System.Drawing.Color.Black

#End Region

    Public Declare Function GetWindowDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr

    Public Declare Function ReleaseDC Lib "user32" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer

#Region "Events"

#End Region

#Region "Properties"

    Public Property BorderColor() As System.Drawing.Color
        Get
            Return m_BorderColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_BorderColor = value
            ' Refresh repaints at once so the new colour shows without waiting for another paint.
            Refresh()
        End Set
    End Property

#End Region

#Region "Constructor"


#End Region

#Region "Methods"

#Region "Window events"
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If BorderStyle = BorderStyle.FixedSingle Then
            ' For this message the base WndProc is skipped entirely, so only the custom rectangle
            ' is drawn.
            If m.Msg = &H85 Then
                Dim o As New Pen(m_BorderColor, 1)
                Dim h As IntPtr 'dc handle
                h = GetWindowDC(m.HWnd)
                Dim g As Graphics
                g = Graphics.FromHdc(h)
                ' The minus one keeps the right and bottom edges inside the window, since
                ' DrawRectangle draws up to x plus width.
                g.DrawRectangle(o, New Rectangle(0, 0, Width - 1, Height - 1))
                g.Dispose() : o.Dispose()
                ' Releases the DC taken from GetWindowDC; Handle is this label's window, the one
                ' the message arrived for.
                ReleaseDC(Handle, h)
            Else
                MyBase.WndProc(m)
            End If
        Else
            MyBase.WndProc(m)
        End If
    End Sub

#End Region

#End Region

End Class
