Namespace FiscalCodeBox
Public Class FiscalCodeBox
    Inherits System.Windows.Forms.UserControl

    Protected WithEvents m_TextBox As New TextBox
    Protected WithEvents m_Button As New Button
    Protected m_Tooltip As New ToolTip
    Protected WithEvents m_Item As New Item
    Protected m_DT As New fenlaVio.Common.Controls.FiscalCodeBox.FiscalCodeBoxData.CityCodeDataTable


    'dichiaro un nuovo delegato viene utilizzato questo pattern
    'x delegare la gestione di un evento ad un suo handler
    Public Delegate Sub TextChangedEventHandler(ByVal value As String)
    'dichiaro un evento del tipo prima specificato
    Public Event TextChanged As TextChangedEventHandler
    'nella classe usero' Raise per sollevare l'evento
    Public Overrides Property Text() As String
        Set(ByVal value As String)
            m_TextBox.Text = value
            Render()
        End Set
        Get
            Text = m_TextBox.Text
        End Get
    End Property

    Public Property Button() As System.Windows.Forms.Button
        Get
            Button = m_Button
        End Get
        Set(ByVal value As System.Windows.Forms.Button)
            ' WithEvents moves the Click handler to the new button; Render swaps it into Controls.
            m_Button = value
            Render()
        End Set
    End Property
    Public Property Item() As Item
        Get
            Item = m_Item
        End Get
        Set(ByVal value As Item)
            m_Item = value
            ' Because m_Item is WithEvents, its Refresh event now comes from the new Item.
            m_TextBox.Text = m_Item.fiscalcode
        End Set
    End Property
    Public WriteOnly Property CityCodeDataTable() As fenlaVio.Common.Controls.FiscalCodeBox.FiscalCodeBoxData.CityCodeDataTable
        Set(ByVal value As fenlaVio.Common.Controls.FiscalCodeBox.FiscalCodeBoxData.CityCodeDataTable)
            m_DT = value
        End Set
    End Property
    Public Property CharacterCasing() As System.Windows.Forms.CharacterCasing
        Get
            CharacterCasing = m_TextBox.CharacterCasing
        End Get
        Set(ByVal value As System.Windows.Forms.CharacterCasing)
        End Set
    End Property
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

        'Properties
        MyBase.Height = 24
        m_TextBox.Multiline = False ' certamente no
        m_TextBox.MaxLength = 16
        m_Button.Width = 26
        m_Button.UseVisualStyleBackColor = True
        m_Tooltip.SetToolTip(m_Button, "Genera...")
        m_Button.Image = My.Resources.FiscalCode
        Render()
    End Sub
    Private Sub Control_FontChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.FontChanged
        Render()
    End Sub
    Private Sub m_Item_Refresh() Handles m_Item.Refresh
        Dim s As String = m_Item.fiscalcode
        ' An empty code from the Item leaves the current text in place.
        If s <> String.Empty Then m_TextBox.Text = s
    End Sub
    Private Sub m_TextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles m_TextBox.Validated
        If m_TextBox.Text <> String.Empty Then
            Dim bCheck As Boolean = False
            ' Uppercased before checking, so lowercase input is checked the same way; the caret
            ' stays where it was.
            Dim caret As Integer = m_TextBox.SelectionStart
            m_TextBox.Text = m_TextBox.Text.ToUpper
            m_TextBox.SelectionStart = caret

            ' Lengths other than 11 and 16 count as valid, so partial entries raise no warning and
            ' keep the button enabled.
            Select Case m_TextBox.Text.Length
                Case 11
                    bCheck = Common.Controls.IvaBox.Utility.CheckPIVA(m_TextBox.Text)
                Case 16
                    bCheck = Common.Controls.FiscalCodeBox.Utility.Check(m_TextBox.Text)
                Case Else
                    bCheck = True
            End Select


            If bCheck Then
                m_Button.Enabled = True
            Else
                m_Button.Enabled = False
                Form.MessageBox.Dialog.Show("Testo inserito non valido.", "Verifica...", MessageBoxButtons.OK, MessageBox.Dialog.Icon.Warning)
            End If
        Else
            m_Button.Enabled = True
        End If
    End Sub
    Private Sub m_TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_TextBox.TextChanged
        ' Only a whole codice fiscale is checked while it comes in (typed, pasted or generated); a
        ' shorter entry, such as a partita IVA, is checked when the box is left.
        If m_TextBox.Text.Length = 16 Then m_TextBox_Validated(Nothing, Nothing)
    End Sub
    Private Sub m_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_Button.Click
        Dim f As New frmFiscalCodeBox(m_Item, m_DT)
        If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Raised only when the dialog closes with OK.
            RaiseEvent TextChanged(m_TextBox.Text)
        End If
        f.Dispose()
        f = Nothing
    End Sub
    Private Sub Control_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Render()
    End Sub
    Public Sub Render()
        ' Clears and re-adds both controls, so a replaced button takes the old one's place.
        Me.Controls.Clear()
        Me.Controls.Add(m_TextBox)
        m_TextBox.Font = Me.Font
        m_TextBox.Top = 2
        m_TextBox.Left = 0
        ' A 2-pixel margin above and below: at height 24 the box is 20 tall.
        m_TextBox.Height = MyBase.Height - 4
        ' At the designer width of 258, the box is 258 - 26 = 232 wide.
        m_TextBox.Width = MyBase.Width - m_Button.Width

        Me.Controls.Add(m_Button)
        m_Button.Font = Me.Font
        m_Button.Top = 0
        m_Button.Left = MyBase.Width - m_Button.Width
        m_Button.Height = MyBase.Height

    End Sub
End Class
End Namespace
