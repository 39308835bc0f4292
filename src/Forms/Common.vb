' Provides shared form helpers. One attaches a half-second polling timer that activates a form
' while the mouse is over its client area. The other builds a lookup table of text-casing options.
Imports fenlaVio.Common.DataTable.Data

Namespace Forms
Public Module Common
    Public Sub ActiveOnMouseEnter(ByVal frm As System.Windows.Forms.Form)
        Try
            ' Each call creates another timer, so calling it twice on one form runs two timers.
            Dim TimerCheck As New System.Windows.Forms.Timer()
            TimerCheck.Interval = 500          ' Set up the timer for half a second
            ' The shared Tick handler finds its form through Tag.
            TimerCheck.Tag = frm
            AddHandler TimerCheck.Tick, AddressOf Timer_Tick
            ' The timer stops and is released with its form.
            AddHandler frm.Disposed, Sub() TimerCheck.Dispose()
            ' Enable timer.
            TimerCheck.Enabled = True
        Catch ex As Exception
            MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As System.Windows.Forms.Form = sender.tag
        Dim mouseLocation As Point = frm.PointToClient(System.Windows.Forms.Control.MousePosition)

        ' mouseLocation is in client coordinates, as is the client rectangle.
        If frm.ClientRectangle.Contains(mouseLocation) Then
            ' Runs on every tick while the pointer stays inside, so about twice a second.
            frm.Activate()
        End If
    End Sub

    Public Function GetCharacterCasing() As CharacterCasingDataTable
        GetCharacterCasing = New CharacterCasingDataTable

        Dim newRow As CharacterCasingRow
        newRow = GetCharacterCasing.NewRow
        ' Values 0, 1 and 2 match Normal, Upper and Lower of WinForms CharacterCasing, with
        ' Italian display names.
        newRow.Value = 0
        newRow.Name = "Normale"
        GetCharacterCasing.Rows.Add(newRow)

        newRow = GetCharacterCasing.NewRow
        newRow.Value = 1
        newRow.Name = "Maiuscolo"
        GetCharacterCasing.Rows.Add(newRow)

        newRow = GetCharacterCasing.NewRow
        newRow.Value = 2
        newRow.Name = "Minuscolo"
        GetCharacterCasing.Rows.Add(newRow)
    End Function
End Module
End Namespace
