''' <summary>
''' Shows a colour as its background; a click opens a colour dialog to change it.
''' </summary>
Public Class ColorBox : Inherits UserControl
    ''' <summary>
    ''' Starts as Nothing, which converts to Color.Empty until Value is set.
    ''' </summary>
    Private m_Value As Object
    ''' <summary>
    ''' One dialog is reused, so its custom colours survive between clicks.
    ''' </summary>
    Private m_CD As New ColorDialog

    Public Property Value() As System.Drawing.Color
        Get
            Return CType(m_Value, System.Drawing.Color)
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
        Dim CD As ColorDialog
        Try
            CD = m_CD
            CD.Color = CType(m_Value, System.Drawing.Color)
            ' Cancel leaves Value unchanged; OK goes through the setter so the box repaints.
            If CD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Value = CD.Color
            End If
            CD = Nothing
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Public Sub Render()
        BackColor = CType(m_Value, System.Drawing.Color)
    End Sub
End Class
