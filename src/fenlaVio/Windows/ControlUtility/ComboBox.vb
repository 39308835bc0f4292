Namespace Global.fenlaVio.Windows.ControlUtility
''' <summary>
''' Selects a combo's item by what it shows or by its value.
''' </summary>
Public Module ComboBox

    ''' <summary>Selects the first item whose shown text is text; with none, the selection stays.</summary>
    Public Sub FindByText(ByVal combo As System.Windows.Forms.ComboBox, ByVal text As String)
        For i As Integer = 0 To combo.Items.Count - 1
            If combo.GetItemText(combo.Items(i)) = text Then
                combo.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Selects the first item whose value, as a string, is value; with none, the selection stays.</summary>
    Public Sub FindByValue(ByVal combo As System.Windows.Forms.ComboBox, ByVal value As String)
        For i As Integer = 0 To combo.Items.Count - 1
            Dim item As Object = combo.Items(i)
            If combo.ValueMember <> String.Empty Then
                item = System.ComponentModel.TypeDescriptor.GetProperties(item)(combo.ValueMember).GetValue(item)
            End If
            If CStr(item) = value Then
                combo.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

End Module
End Namespace
