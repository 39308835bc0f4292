' Lays out a user control that shows a caption label above a panel of ProgressListItem rows
' stacked vertically. The caption and background settings live in CCaptionStyle and BackStyle
' objects held WithEvents. Their Refresh events, font changes, resizes and the public Refresh all
' lead into Render, which rebuilds the panel from the Items collection. The constructor creates
' these objects before InitializeComponent and fills the list with sample rows.
Namespace PregressList

  Partial Public Class ProgressList

#Region " CAMPI "

    ' bsae attr

    Private WithEvents m_CaptionStyle As fenlaVio.Windows.Form.PregressList.CCaptionStyle
    Private WithEvents m_BackStyle As fenlaVio.Windows.Form.PregressList.BackStyle
    Protected WithEvents m_Items As ProgressListItemCollection

    ' controls 

    Protected m_Tooltip As ToolTip

    Public Event TextChanged(ByVal value As String)


#End Region

#Region " PROPRIETA' "

#Region "CaptionStyle"

    <System.ComponentModel.Description("Determina dell'etichetta."), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property CaptionStyle() As CCaptionStyle
      Get
        Return (Me.m_CaptionStyle)
      End Get
      Set(ByVal Value As CCaptionStyle)
        ' Because the field is WithEvents, assigning a new object moves the Refresh handler to it,
        ' but nothing is redrawn until the next Render.
        Me.m_CaptionStyle = Value

      End Set
    End Property

#End Region

#Region "Items"

    <System.ComponentModel.Description("Collezione di PregressItem.")> _
    Public ReadOnly Property Items() As ProgressListItemCollection
      Get
        Return (Me.m_Items)
      End Get
    End Property

#End Region

#Region "BackStyle"

    <System.ComponentModel.Description("Determina lo stile dello sfondo."), _
      System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property BackStyle() As BackStyle
      Get
        Return (Me.m_BackStyle)
      End Get
      Set(ByVal Value As BackStyle)
        Me.m_BackStyle = Value
      End Set
    End Property

#End Region

#End Region

#Region " COSTRUTTORE "

    Public Sub New()
      MyBase.New()

      m_CaptionStyle = New CCaptionStyle
      m_BackStyle = New BackStyle
      ' The collection is handed this control as its owner.
      m_Items = New ProgressListItemCollection(Me)
      m_Tooltip = New ToolTip

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      ' esempio
      Dim oTmp As ProgressListItem
      ' The sample rows are one for each status, the progress row at value 50, then five plain
      ' rows numbered 1 to 5.
      oTmp = Items.GetNewItem(ProgressListItem.ItemStatus.Done)
      oTmp.Text = "Inizializzazione."
      m_Items.AddItem(oTmp, True)

      oTmp = Items.GetNewItem(ProgressListItem.ItemStatus.Abort)
      oTmp.Text = "Eliminazione."
      m_Items.AddItem(oTmp, True)

      oTmp = Items.GetNewItem(ProgressListItem.ItemStatus.Progress)
      oTmp.Value = 50
      m_Items.AddItem(oTmp, True)

      For i As Integer = 1 To 5
        oTmp = Items.GetNewItem(ProgressListItem.ItemStatus.None)
        oTmp.Text = "Operazione " & i
        m_Items.AddItem(oTmp, True)
      Next

      Render()

    End Sub

#End Region

#Region " ROUTINES "

#Region " FONT "

    Private Sub Control_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
      ' Setting the caption font raises its Refresh, which already calls Render, so a font change
      ' renders twice.
      m_CaptionStyle.Font = Me.Font
      Render()
    End Sub

#End Region

#Region " LAYOUT "

    Public Overrides Sub Refresh()
      Render()
    End Sub

    Private Sub Control_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
      Render()
    End Sub

    Private Sub m_CaptionStyle_Refresh() Handles m_CaptionStyle.Refresh
      Render()
    End Sub

    Private Sub m_BackStyle_Refresh() Handles m_BackStyle.Refresh
      Render()
    End Sub

    Public Sub Render()
      ' Disegno layout
      If m_CaptionStyle.Visible = True Then
        lblTitle.Font = m_CaptionStyle.Font
        lblTitle.ForeColor = m_CaptionStyle.Color
        lblTitle.Text = m_CaptionStyle.Text
        lblTitle.Visible = True
      Else
        lblTitle.Visible = False
      End If

      ' ottiene il prossivmo punto di start
      Dim oPoint As New System.Drawing.Point(10, 5)

      ' Clearing first means each Render adds every item once instead of piling up duplicates.
      pnlBody.Controls.Clear()

      ' Rows start at (10, 5), and each next row's Y adds the row height plus 5; with rows 20
      ' high, the tops are 5, 30 and 55. Each row is 30 pixels narrower than the panel.
      For Each oItem As ProgressListItem In m_Items
        oItem.Left = oPoint.X
        oItem.Top = oPoint.Y
        oItem.Width = pnlBody.Width - 30
        oItem.BackColor = m_BackStyle.Color

        pnlBody.Controls.Add(oItem)

        ' puntamento prossimo elemento
        oPoint.Y += oItem.Height + 5
      Next

      pnlBody.BackColor = m_BackStyle.Color
      pnlBody.BorderStyle = m_BackStyle.Style
    End Sub

#End Region

#End Region

  End Class

End Namespace
