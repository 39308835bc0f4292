''' <summary>
''' Shows a colour as its background; a click opens a colour dialog to change it.
''' </summary>
Public Class ColorBox : Inherits UserControl
    ''' <summary>
    ''' Starts as Color.Empty until Value is set.
    ''' </summary>
    Private m_Value As System.Drawing.Color
    ''' <summary>
    ''' One dialog is reused, so its custom colours survive between clicks.
    ''' </summary>
    Private m_CD As New ColorDialog

    Public Property Value() As System.Drawing.Color
        Get
            Return m_Value
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_Value = value
            Render()
        End Set
    End Property

    Public Sub New()
        ' Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()

        Cursor = Cursors.Hand
    End Sub
    Private Sub ColorBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Try
            m_CD.Color = m_Value
            ' Cancel leaves Value unchanged; OK goes through the setter so the box repaints.
            If m_CD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Value = m_CD.Color
            End If
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Public Sub Render()
        BackColor = m_Value
    End Sub
End Class
