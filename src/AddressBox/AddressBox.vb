' A user control that pairs a single-line text box with a button to edit an address held in an
' Item. The button opens a dialog over the same Item, and on OK the box takes the Item's Complete
' text. Typing instead swaps in a new Item, and the Item's Refresh event keeps the box in step
' with it. Render rebuilds the layout on construction, font change, resize and whenever Text or
' Item is set. Text changes are re-raised through a shadowing TextChanged event that carries the
' new string.
Imports System.Windows.Forms

Namespace AddressBox
Partial Public Class AddressBox
    Inherits System.Windows.Forms.UserControl

#Region "#### Membri classe ###############################################################################################"
    '#### Controlli ############################################################
    Protected WithEvents m_TextBox As New TextBox
    Protected WithEvents m_Button As New Button
    '#### Oggetti accessori ####################################################
    Protected m_Tooltip As New ToolTip
    '#### Oggetti dati #########################################################
    Protected WithEvents m_Item As New Item
#End Region

    ''' <summary>
    ''' Shadows the base event so handlers receive the inner box's current text as the argument.
    ''' </summary>
    Public Shadows Event TextChanged(ByVal value As String)

#Region "#### Proprietà #################################################################################################"
    Public Overrides Property Text() As String
        Get
            Return Me.m_TextBox.Text
        End Get
        Set(ByVal Value As String)
            ' Writing the inner box fires its TextChanged, so subscribers are notified before
            ' Render runs.
            Me.m_TextBox.Text = Value
            Me.Render()
        End Set
    End Property

    Public Property Item() As Item
        Get
            Return Me.m_Item
        End Get
        Set(ByVal value As Item)
            ' Through WithEvents, the Refresh handler moves to the new item; the value must not be
            ' Nothing, since Complete is read right away.
            Me.m_Item = value
            Me.m_TextBox.Text = Me.m_Item.Complete
            Me.Render()
        End Set
    End Property

    Public Property CharacterCasing() As CharacterCasing
        Get
            Return Me.m_TextBox.CharacterCasing
        End Get
        Set(ByVal value As CharacterCasing)
            Me.m_TextBox.CharacterCasing = value
        End Set
    End Property

    Public Property MaxLenght() As Int32
        Get
            Return Me.m_TextBox.MaxLength
        End Get
        Set(ByVal value As Int32)
            Me.m_TextBox.MaxLength = value
        End Set
    End Property
#End Region

#Region "#### Funzioni della classe ########################################################################################"
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Height 24 with the text box at top 2 and height Height minus 4 gives a 20-pixel box with
        ' 2 pixels above and below.
        Me.Height = 24
        Me.m_TextBox.Multiline = False
        Me.m_Button.Width = 26
        Me.m_Button.UseVisualStyleBackColor = True
        Me.m_Tooltip.SetToolTip(Me.m_Button, "Modifica...")
        Me.m_Button.Image = My.Resources.search

        Me.Render()
    End Sub

    Private Sub Control_FontChanged(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                                Handles MyBase.FontChanged
        Me.Render()
    End Sub

    Private Sub m_Button_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                                Handles m_Button.Click
        Dim frmAddress As New frmAddressBox(Me.m_Item)
        ' Each dialog field gets the inner box's casing, so text typed there matches text typed
        ' here.
        frmAddress.txtCity.CharacterCasing = Me.m_TextBox.CharacterCasing
        frmAddress.txtCode.CharacterCasing = Me.m_TextBox.CharacterCasing
        frmAddress.txtCountry.CharacterCasing = Me.m_TextBox.CharacterCasing
        frmAddress.txtName.CharacterCasing = Me.m_TextBox.CharacterCasing
        frmAddress.txtNumber.CharacterCasing = Me.m_TextBox.CharacterCasing
        frmAddress.txtProvince.CharacterCasing = Me.m_TextBox.CharacterCasing

        ' Only OK copies the item's Complete text back; any other result leaves the box as it was.
        If frmAddress.ShowDialog = DialogResult.OK Then
            Me.m_TextBox.Text = Me.m_Item.Complete
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmAddress.Dispose()
        frmAddress = Nothing
    End Sub

    ''' <summary>
    ''' A key release that changed the text replaces the item with a new one holding only the typed
    ''' text as Name, dropping fields set through the dialog; since the field is WithEvents, the
    ''' Refresh handler moves to the new item.
    ''' </summary>
    Private Sub m_TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles m_TextBox.KeyUp
        ' A key release that left the text equal to the item's text, such as an arrow key, keeps
        ' the current item.
        If Me.m_TextBox.Text = Me.m_Item.Complete Then Exit Sub
        Me.m_Item = New Item
        Me.m_Item.Name = Me.m_TextBox.Text
    End Sub

    Private Sub m_TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_TextBox.TextChanged
        RaiseEvent TextChanged(Me.m_TextBox.Text)
    End Sub

    Private Sub Control_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Render()
    End Sub

    Private Sub m_Item_Refresh() Handles m_Item.Refresh
        ' The check avoids rewriting the box, and raising TextChanged again, when it already shows
        ' the item's text.
        If Me.m_TextBox.Text <> Me.m_Item.Complete Then
            Me.m_TextBox.Text = Me.m_Item.Complete
        End If
    End Sub

    Public Sub Render()
        '#### Disegna m_TextBox #################################################
        Me.Controls.Clear()
        Me.Controls.Add(Me.m_TextBox)
        Me.m_TextBox.Font = Me.Font
        Me.m_TextBox.Top = 2
        Me.m_TextBox.Left = 0
        Me.m_TextBox.Height = Me.Height - 4
        ' With a width of 200 and a 26-pixel button, the box is 174 wide and the button's left
        ' edge is 174, so the button sits flush at the right edge.
        Me.m_TextBox.Width = Me.Width - Me.m_Button.Width

        '#### Disegna m_Button ################################################
        Me.Controls.Add(Me.m_Button)
        Me.m_Button.Font = Me.Font
        Me.m_Button.Top = 0
        Me.m_Button.Left = Me.Width - Me.m_Button.Width
    End Sub
#End Region

End Class
End Namespace
