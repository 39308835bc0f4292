Namespace Global.fenlaVio.Common.Controls.IvaBox
Public Module Utility

    ''' <summary>
    ''' True for a partita IVA: 11 digits whose last is the check digit of the first ten (digits in
    ''' odd places added as they are, those in even places doubled less 9 when over 9).
    ''' </summary>
    Public Function CheckPIVA(ByVal text As String) As Boolean
        If text Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(text, "^[0-9]{11}$") Then Return False
        Dim sum As Integer = 0
        For i As Integer = 0 To 9
            Dim digit As Integer = AscW(text(i)) - AscW("0"c)
            If i Mod 2 = 1 Then
                digit *= 2
                If digit > 9 Then digit -= 9
            End If
            sum += digit
        Next
        Return (10 - sum Mod 10) Mod 10 = AscW(text(10)) - AscW("0"c)
    End Function

End Module
End Namespace
