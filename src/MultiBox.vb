' A user control that shows exactly one editor at a time (a check box, a date picker, a text box
' or a combo box) and exposes its content as a string through Value. The active editor depends on
' Format. Render clears the child controls and adds the matching editor, or a one-off error label
' when a caught exception has left a message in m_Error. Setting Format resets that editor to a
' default and then calls Render. Text for Number and Money is normalised in the Validated handler,
' which setters also call directly, and every editor change raises ValueChanged with the current
' Value.
Imports System.Web.UI.WebControls

Public Class MultiBox
    Inherits System.Windows.Forms.UserControl

#Region " Evento  Events"
    ''' <summary>
    ''' These two events are raised only from the inner text box handlers, passing the text box as
    ''' sender.
    ''' </summary>
    Public Event KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Event TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region " Campi  Fields"
    ''' <summary>
    ''' Message of the last caught exception. Render shows it in a label instead of the editor and
    ''' then clears it, so it is shown only once.
    ''' </summary>
    Protected m_Error As String = String.Empty
    ''' <summary>
    ''' Decides which editor Render adds and which branch Value reads and writes.
    ''' </summary>
    Protected m_Format As Drawing.Format.Common.Value
    ''' <summary>
    ''' Read only in the Money branch of validation, where Double enables the decimal separator
    ''' swap.
    ''' </summary>
    Protected m_NumericFormat As Drawing.Format.Common.Numeric = Drawing.Format.Common.Numeric.Double
    ''' <summary>
    ''' Placeholder text that ListValueFill puts first in the combo with value "-1". An empty string
    ''' means no placeholder.
    ''' </summary>
    Protected m_ListValueEmpty As String = "[Seleziona]"
    Protected m_NumDigitAfterDecimal As Short = 0
    ''' <summary>
    ''' Caller-filled source list. ListValueFill adds these same item objects to the combo.
    ''' </summary>
    Protected m_ListValue As New ListItemCollection
    ''' <summary>
    ''' Fallback used when the text box is empty or not numeric. It starts as Nothing, which VB
    ''' compares equal to String.Empty, so Format can still assign a per-format default.
    ''' </summary>
    Protected m_ValueOnError As String
#End Region

#Region " Delegati del controllo  Control delegates"
    ''' <summary>
    ''' Raised by each editor's change handler and by text validation, carrying the string form of
    ''' Value at that moment.
    ''' </summary>
    Public Delegate Sub ValueChangedEventHandler(ByVal value As String)
    Public Event ValueChanged As ValueChangedEventHandler
#End Region

#Region " Proprietà del controllo  Control Properties"

    Public ReadOnly Property ListValue() As ListItemCollection
        Get
            Return m_ListValue
        End Get
    End Property

    ''' <summary>
    ''' Returns the display text of the selected item, while Value returns its value. Other formats,
    ''' or no selection, give an empty string.
    ''' </summary>
    Public ReadOnly Property ListValueSelected() As String
        Get
            Try
                Select Case m_Format
                    Case Drawing.Format.Common.Value.ListValue
                        Dim i As ListItem
                        ' A failed cast is caught below, and its message waits in m_Error until
                        ' the next Render.
                        i = CType(Me.m_ComboBox.SelectedItem, ListItem)
                        If Not IsNothing(i) Then
                            Return i.Text
                        Else
                            Return String.Empty
                        End If
                    Case Else
                        Return ""
                End Select
            Catch ex As Exception
                m_Error = ex.Message
                Return ""
            End Try
        End Get
    End Property

    Public Property Format() As Drawing.Format.Common.Value
        Get
            Return m_Format
        End Get
        Set(ByVal Value As Drawing.Format.Common.Value)
            ' Each branch puts the new editor into a known state before Render swaps it in.
            m_Format = Value
            Select Case Me.m_Format
                Case Drawing.Format.Common.Value.CheckBool
                    ' Resetting the tick raises CheckedChanged, and so ValueChanged, only if it
                    ' was set.
                    Me.m_CheckBox.Checked = False
                    Me.m_CheckBox.BackColor = Color.Transparent
                    If m_ValueOnError = String.Empty Then
                        m_ValueOnError = Boolean.FalseString
                    End If

                Case Drawing.Format.Common.Value.Date
                    Me.m_DateTimePicker.Value = Today
                    If m_ValueOnError = String.Empty Then
                        m_ValueOnError = Today
                    End If

                Case Drawing.Format.Common.Value.Number, Drawing.Format.Common.Value.Money
                    ' Writing "0" and validating it at once leaves "0" in the box and raises
                    ' ValueChanged with "0". Multiline is switched off because the constructor
                    ' turns it on.
                    Me.m_TextBox.Text = "0"
                    Me.m_TextBox_Validated(Me.m_TextBox, New EventArgs)
                    Me.m_TextBox.ScrollBars = System.Windows.Forms.ScrollBars.None
                    Me.m_TextBox.Multiline = False
                    If m_ValueOnError = String.Empty Then
                        m_ValueOnError = "0"
                    End If

                Case Drawing.Format.Common.Value.Text
                    Me.m_TextBox.Text = String.Empty

                Case Drawing.Format.Common.Value.ListValue
                    ' Both the source list and the combo are emptied, so items must be added after
                    ' setting Format and ListValueFill called again.
                    Me.m_ListValue.Clear()
                    m_ComboBox.Items.Clear()
                    ListValueFill()
            End Select
            Render()
        End Set
    End Property

    Public Property NumericFormat() As Drawing.Format.Common.Numeric
        Get
            Return m_NumericFormat
        End Get
        Set(ByVal Value As Drawing.Format.Common.Numeric)
            ' Existing text is not reformatted here. The new setting applies at the next
            ' validation.
            m_NumericFormat = Value
            Render()
        End Set
    End Property

    Public Property Value() As String
        Get
            Try
                Select Case m_Format
                    Case Drawing.Format.Common.Value.CheckBool
                        ' CStr of a Boolean gives "True" or "False".
                        Return CStr(Me.m_CheckBox.Checked)
                    Case Drawing.Format.Common.Value.Date
                        ' Returns the picker's displayed text, so its shape follows DateFormat.
                        Return Me.m_DateTimePicker.Text
                    Case Drawing.Format.Common.Value.Number, Drawing.Format.Common.Value.Money, Drawing.Format.Common.Value.Text
                        Return Me.m_TextBox.Text
                    Case Drawing.Format.Common.Value.ListValue
                        Dim i As ListItem
                        i = CType(Me.m_ComboBox.SelectedItem, ListItem)
                        If Not IsNothing(i) Then
                            ' The placeholder entry returns "-1" here.
                            Return i.Value
                        Else
                            Return String.Empty
                        End If
                    Case Else
                        Return ""
                End Select
            Catch ex As Exception
                m_Error = ex.Message
                Return ""
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                Select Case m_Format
                    Case Drawing.Format.Common.Value.CheckBool
                        ' An empty input is replaced by a format default: False, today, or 0 for
                        ' Number and Money, while Text stays empty. Conversion failures, such as
                        ' CBool("abc"), are caught and shown on the next Render.
                        If Value = String.Empty Then Value = CStr(False)
                        Me.m_CheckBox.Checked = CBool(Value)
                    Case Drawing.Format.Common.Value.Date
                        If Value = String.Empty Then Value = CStr(Today)
                        Me.m_DateTimePicker.Text = CStr(CDate(Value))
                    Case Drawing.Format.Common.Value.Number, Drawing.Format.Common.Value.Money, Drawing.Format.Common.Value.Text
                        If m_Format <> Drawing.Format.Common.Value.Text AndAlso Value = String.Empty Then Value = CStr(0)
                        Me.m_TextBox.Text = Value
                        ' Assigning Text does not raise Validated, so the handler is called
                        ' directly to reformat the new text and raise ValueChanged.
                        Me.m_TextBox_Validated(Me.m_TextBox, New EventArgs)
                    Case Drawing.Format.Common.Value.ListValue
                        ' An empty value or an empty list leaves the selection unchanged.
                        If m_ListValue.Count > 0 AndAlso Value <> String.Empty Then
                            If Not m_ListValueEmpty = String.Empty And Value = "-1" Then
                                ' Index 0 is the placeholder, because ListValueFill inserts it
                                ' first.
                                m_ComboBox.SelectedIndex = 0
                            Else
                                Dim l As ListItem

                                ' Value is matched before text, so "3" selects an item whose Value
                                ' is "3" ahead of one whose Text is "3".
                                l = m_ListValue.FindByValue(Value)
                                If Not IsNothing(l) Then
                                    m_ComboBox.SelectedItem = l
                                Else
                                    l = m_ListValue.FindByText(Value)
                                    If Not IsNothing(l) Then
                                        m_ComboBox.SelectedItem = l
                                    Else
                                        ' An unmatched entry shows an error dialog instead of
                                        ' throwing, and the current selection stays as it was.
                                        MessageBox.Dialog.Show("Index non presente nell'insieme degli items", "Si sono verificati i seguenti errori:", System.Windows.Forms.MessageBoxButtons.OK, MessageBox.Dialog.Icon.Errors)
                                    End If
                                End If
                            End If
                        End If
                End Select
            Catch ex As Exception
                m_Error = ex.Message
            End Try
        End Set
    End Property

    Public Property ListValueEmpty() As String
        Get
            Return m_ListValueEmpty
        End Get
        Set(ByVal Value As String)
            Dim i As ListItem
            ' Removes the first ListValue item whose text equals the old placeholder, then stores
            ' the new one. The combo keeps its entries until ListValueFill runs again.
            If m_ListValueEmpty <> String.Empty Then
                i = m_ListValue.FindByText(m_ListValueEmpty)
                If Not IsNothing(i) Then m_ListValue.Remove(i)
            End If
            m_ListValueEmpty = Value
        End Set
    End Property

    Public Property NumDigitAfterDecimal() As Short
        Get
            Return m_NumDigitAfterDecimal
        End Get
        Set(ByVal Value As Short)
            m_NumDigitAfterDecimal = Value
            ' Reformats the current text at once. In Text or CheckBool format the handler only
            ' raises ValueChanged.
            Me.m_TextBox_Validated(Me.m_TextBox, New EventArgs)
        End Set
    End Property

    Public Property DropDownStyle() As ComboBoxStyle
        Get
            Return Me.m_ComboBox.DropDownStyle
        End Get
        Set(ByVal Value As ComboBoxStyle)
            ' In ListValue format Render forces DropDownList again, so another style lasts only
            ' until the next Render.
            Me.m_ComboBox.DropDownStyle = Value
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return Me.m_CheckBox.Text
        End Get
        Set(ByVal Value As String)
            Me.m_CheckBox.Text = Value
            Render()
        End Set
    End Property

    Public Property Multiline() As Boolean
        Get
            Return Me.m_TextBox.Multiline
        End Get
        Set(ByVal Value As Boolean)
            Me.m_TextBox.Multiline = Value
            Render()
        End Set
    End Property

    Public Property DateFormat() As DateTimePickerFormat
        Get
            Return Me.m_DateTimePicker.Format
        End Get
        Set(ByVal Value As DateTimePickerFormat)
            Me.m_DateTimePicker.Format = Value
            Render()
        End Set
    End Property

    Public Property ScrollBars() As System.Windows.Forms.ScrollBars
        Get
            Return Me.m_TextBox.ScrollBars
        End Get
        Set(ByVal Value As System.Windows.Forms.ScrollBars)
            Me.m_TextBox.ScrollBars = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads only the text box. The setter colours three editors but not the date
    ''' picker.
    ''' </summary>
    Public Property ControlBackColor() As Color
        Get
            Return Me.m_TextBox.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.m_ComboBox.BackColor = Value
            Me.m_CheckBox.BackColor = Value
            Me.m_TextBox.BackColor = Value
        End Set
    End Property

    Public Property ControlForeColor() As Color
        Get
            Return Me.m_TextBox.ForeColor
        End Get
        Set(ByVal Value As Color)
            Me.m_ComboBox.ForeColor = Value
            Me.m_CheckBox.ForeColor = Value
            Me.m_TextBox.ForeColor = Value
        End Set
    End Property

    Public Property TextAlign() As HorizontalAlignment
        Get
            Return Me.m_TextBox.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            Me.m_TextBox.TextAlign = Value
        End Set
    End Property

    Public Property BackColor_OnEnter() As Color
        Get
            Return Me.m_TextBox.BackColor_OnEnter
        End Get
        Set(ByVal Value As Color)
            Me.m_TextBox.BackColor_OnEnter = Value
        End Set
    End Property

    Public Property BackColor_OnLeave() As Color
        Get
            Return Me.m_TextBox.BackColor_OnLeave
        End Get
        Set(ByVal Value As Color)
            Me.m_TextBox.BackColor_OnLeave = Value
        End Set
    End Property

    Public Overrides Property AutoSize() As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(ByVal Value As Boolean)
            ' Render uses this flag to choose whether the text box sizes the control or the
            ' control sizes the text box.
            MyBase.AutoSize = Value
            Render()
        End Set
    End Property

    Public Property ValueOnError() As String
        Get
            Return m_ValueOnError
        End Get
        Set(ByVal Value As String)
            m_ValueOnError = Value
        End Set
    End Property

    Public Property MaxLenght() As Integer
        Get
            Return Me.m_TextBox.MaxLength
        End Get
        Set(ByVal Value As Integer)
            Me.m_TextBox.MaxLength = Value
        End Set
    End Property

#End Region

#Region " Costruttore  Costructors"

    Public Sub New()
        ' A parameterless constructor opens in CheckBool format.
        Me.New(Drawing.Format.Common.Value.CheckBool)
    End Sub

    Public Sub New(ByVal valueFormat As Drawing.Format.Common.Value)
        MyBase.New()

        'Inizializzazione del designer  -  INIZIO
        InitializeComponent()
        ' The field is assigned directly, so none of the Format setter's resets run, and
        ' m_ValueOnError stays Nothing until Format is set.
        m_Format = valueFormat
        m_TextBox.Dock = DockStyle.Fill
        ' Multiline stays on for Text format. The Format setter turns it off for Number and Money.
        m_TextBox.Multiline = True
        m_CheckBox.Dock = DockStyle.Fill
        m_ComboBox.Dock = DockStyle.Fill
        m_ComboBox.DisplayMember = "Text"
        m_ComboBox.ValueMember = "Value"
        m_ComboBox.AutoCompleteSource = AutoCompleteSource.ListItems
        m_ComboBox.AutoCompleteMode = AutoCompleteMode.Suggest
        m_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        m_DateTimePicker.Format = DateTimePickerFormat.Short
        m_DateTimePicker.Dock = DockStyle.Fill
        ' Adds the editor for the constructor's format.
        Render()
        'Inizializzazione del designer    --- FINE
    End Sub
#End Region

#Region " Metodi del controllo  Control methods"

    ''' <summary>
    ''' Rebuilds the combo from m_ListValue. The placeholder comes first when one is set, then each
    ''' item follows, and the last item flagged Selected becomes the selection. If no item is
    ''' flagged, index 0 is chosen. For example, with "[Seleziona]", A and B (Selected), the entries
    ''' are placeholder, A, B and B is selected. Each selection change raises ValueChanged.
    ''' </summary>
    Public Sub ListValueFill()
        Dim l As ListItem
        m_ComboBox.Items.Clear()
        If m_ListValueEmpty <> String.Empty Then
            l = New ListItem
            l.Text = m_ListValueEmpty
            l.Value = "-1"
            l.Selected = True
            m_ComboBox.Items.Add(l)
        End If
        For Each l In m_ListValue
            m_ComboBox.Items.Add(l)
            If l.Selected Then m_ComboBox.SelectedItem = l
        Next
        If m_ComboBox.Items.Count > 0 AndAlso m_ComboBox.SelectedIndex = -1 Then m_ComboBox.SelectedIndex = 0
    End Sub
#End Region

#Region " Gestori degli eventi  Events handlers"

    ''' <summary>
    ''' Font and colour changes re-render so the active editor picks them up.
    ''' </summary>
    Private Sub MultiBox_FontChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FontChanged
        Render()
    End Sub

    Private Sub MultiBox_ForeColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ForeColorChanged
        Render()
    End Sub

    ''' <summary>
    ''' Normalises text for Number and Money and then raises ValueChanged. For Number, the text
    ''' "abc" fails IsNumeric, so n falls back to ValueOnError and CInt writes it back, for example
    ''' "0".
    ''' </summary>
    Private Sub m_TextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles m_TextBox.Validated
        Dim n As String
        n = m_TextBox.Text

        ' The fallback reaches the box only for Number and Money, since the other formats never
        ' write n back.
        If n = String.Empty Then
            n = m_ValueOnError
        End If

        If (m_Format = Drawing.Format.Common.Value.Money) Or (m_Format = Drawing.Format.Common.Value.Number) Then
            ' Money with Double format takes "." as the culture's decimal separator when the text
            ' holds none yet, so "12.5" becomes "12,5" under it-IT, while "1.234,50" stays.
            Dim separator As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            If m_Format = Drawing.Format.Common.Value.Money And (m_NumericFormat = Drawing.Format.Common.Numeric.Double) AndAlso InStr(n, separator) = 0 Then n = Replace(n, ".", separator)

            If Not IsNumeric(m_TextBox.Text) Then n = m_ValueOnError
            ' So does a Number outside the Integer range.
            If m_Format = Drawing.Format.Common.Value.Number AndAlso IsNumeric(n) AndAlso (CDbl(n) > Integer.MaxValue Or CDbl(n) < Integer.MinValue) Then n = m_ValueOnError
        End If

        Select Case m_Format
            Case Drawing.Format.Common.Value.Money
                ' With 2 digits under en-US, "1234.5" becomes "1,234.50". The default settings
                ' control the leading zero, negative display and grouping.
                m_TextBox.Text = FormatNumber(n, m_NumDigitAfterDecimal, TriState.UseDefault, TriState.UseDefault)
            Case Drawing.Format.Common.Value.Number
                ' CInt rounds halves to even, so 2.5 gives 2 and 3.5 gives 4.
                m_TextBox.Text = CInt(n)
        End Select

        ' Value is read after the rewrite, so the event carries the formatted text. Writing Text
        ' above also raises TextChanged.
        RaiseEvent ValueChanged(Value)
    End Sub

    Private Sub m_TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles m_TextBox.KeyDown
        RaiseEvent KeyDown(sender, e)
    End Sub

    Private Sub m_TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_TextBox.TextChanged
        RaiseEvent TextChanged(sender, e)
    End Sub

    Private Sub m_CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_CheckBox.CheckedChanged
        ' These handlers also run for changes made in code by Format, Value and ListValueFill.
        RaiseEvent ValueChanged(Value)
    End Sub

    Private Sub m_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_ComboBox.SelectedIndexChanged
        RaiseEvent ValueChanged(Value)
    End Sub

    Private Sub m_DateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_DateTimePicker.ValueChanged
        RaiseEvent ValueChanged(Value)
    End Sub
#End Region

#Region " Overridable"

    ''' <summary>
    ''' Swaps the one visible child for the current format. The editors live in fields, so their
    ''' state survives being removed and added again.
    ''' </summary>
    Public Sub Render()
        ' Clearing does not dispose the editors, so they can be added again below.
        Me.Controls.Clear()

        If m_Error.Length > 0 Then
            Dim Error_msg As New System.Windows.Forms.Label
            Error_msg.Text = m_Error
            ' Clearing the message here lets the next Render show the editor again.
            m_Error = String.Empty
            Error_msg.Dock = DockStyle.Fill
            Error_msg.Font = Me.Font

            Me.Controls.Add(Error_msg)
        Else
            Select Case m_Format
                Case Drawing.Format.Common.Value.CheckBool
                    Me.Controls.Add(m_CheckBox)
                    Me.m_CheckBox.Font = Me.Font
                    Me.m_CheckBox.ForeColor = Me.ForeColor
                    ' Render runs on Caption, Font, ForeColor, DateFormat, AutoSize and Format
                    ' changes. It keeps the tick here and the date below; Format resets them.
                    Me.m_CheckBox.Dock = DockStyle.Fill
                Case Drawing.Format.Common.Value.Date
                    Me.Controls.Add(m_DateTimePicker)
                    Me.m_DateTimePicker.Font = Me.Font
                    Me.m_DateTimePicker.CalendarForeColor = Me.ForeColor
                    Me.m_DateTimePicker.Dock = DockStyle.Fill
                Case Drawing.Format.Common.Value.Number, Drawing.Format.Common.Value.Money, Drawing.Format.Common.Value.Text
                    Me.Controls.Add(Me.m_TextBox)
                    Me.m_TextBox.Font = Me.Font
                    Me.m_TextBox.ForeColor = Me.ForeColor
                    Me.m_TextBox.Dock = DockStyle.Fill
                    ' With AutoSize on, the control takes the text box's size. Otherwise the text
                    ' box is stretched to the control's size.
                    Me.m_TextBox.AutoSize = AutoSize
                    If AutoSize Then
                        Me.Size = Me.m_TextBox.Size
                    Else
                        Me.m_TextBox.Size = Me.Size
                    End If
                Case Drawing.Format.Common.Value.ListValue
                    Me.Controls.Add(m_ComboBox)
                    Me.m_ComboBox.Font = Me.Font
                    Me.m_ComboBox.ForeColor = Me.ForeColor
                    Me.m_ComboBox.Dock = DockStyle.Fill
                    Me.m_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            End Select
        End If
    End Sub
#End Region
End Class
