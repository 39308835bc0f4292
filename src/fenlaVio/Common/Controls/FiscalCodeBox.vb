Namespace Global.fenlaVio.Common.Controls.FiscalCodeBox

Public Module Utility

    Private Const Months As String = "ABCDEHLMPRST"
    ' Values of the characters in odd places (1st, 3rd, ...), for 0-9 and A-Z alike.
    Private ReadOnly OddValues As Integer() = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}

    ''' <summary>
    ''' True for a codice fiscale: 16 characters in its pattern (digits may stand as the letters
    ''' LMNPQRSTUV) whose last is the check character of the first fifteen.
    ''' </summary>
    Public Function Check(ByVal code As String) As Boolean
        If code Is Nothing Then Return False
        code = code.ToUpper()
        Const d As String = "[0-9LMNPQRSTUV]"
        If Not System.Text.RegularExpressions.Regex.IsMatch(code, "^[A-Z]{6}" & d & "{2}[" & Months & "]" & d & "{2}[A-Z]" & d & "{3}[A-Z]$") Then Return False
        Return CheckCharacter(code.Substring(0, 15)) = code(15)
    End Function

    ''' <summary>
    ''' The codice fiscale of a person: surname and name letters, year, month letter, day (plus 40
    ''' for a woman), the city code and the check character. Empty until surname, name and city
    ''' code are all given.
    ''' </summary>
    Public Function GetCF(ByVal lastname As String, ByVal name As String, ByVal borndate As Date, ByVal sex As Char, ByVal citycode As String) As String
        lastname = Letters(lastname) : name = Letters(name)
        If lastname = String.Empty OrElse name = String.Empty OrElse String.IsNullOrEmpty(citycode) Then Return String.Empty
        Dim nameConsonants As String = Consonants(name)
        If nameConsonants.Length >= 4 Then name = nameConsonants.Substring(0, 1) & nameConsonants.Substring(2, 2)
        Dim day As Integer = borndate.Day
        If Char.ToUpper(sex) = "F"c Then day += 40
        Dim code As String = Part(lastname) & Part(name) & borndate.ToString("yy") & Months(borndate.Month - 1) & day.ToString("00") & citycode.ToUpper()
        Return code & CheckCharacter(code)
    End Function

    ''' <summary>Three letters: consonants first, then vowels, then X.</summary>
    Private Function Part(ByVal text As String) As String
        Return (Consonants(text) & Vowels(text) & "XXX").Substring(0, 3)
    End Function

    Private Function Consonants(ByVal text As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(text, "[AEIOU]", "")
    End Function

    Private Function Vowels(ByVal text As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(text, "[^AEIOU]", "")
    End Function

    ''' <summary>The letters A-Z of a name, uppercased and without accents, spaces or apostrophes.</summary>
    Private Function Letters(ByVal text As String) As String
        If text Is Nothing Then Return String.Empty
        Return System.Text.RegularExpressions.Regex.Replace(text.ToUpper().Normalize(System.Text.NormalizationForm.FormD), "[^A-Z]", "")
    End Function

    Private Function CheckCharacter(ByVal code As String) As Char
        Dim sum As Integer = 0
        For i As Integer = 0 To code.Length - 1
            Dim c As Char = code(i)
            Dim index As Integer = If(Char.IsDigit(c), AscW(c) - AscW("0"c), AscW(c) - AscW("A"c))
            sum += If(i Mod 2 = 0, OddValues(index), index)
        Next
        Return ChrW(AscW("A"c) + sum Mod 26)
    End Function

End Module

''' <summary>The data the codice fiscale dialog lists; the caller fills it.</summary>
Public NotInheritable Class FiscalCodeBoxData

    ''' <summary>City codes (Code, such as F205) with their names, for the city list.</summary>
    Public Class CityCodeDataTable
        Inherits System.Data.DataTable

        Public ReadOnly CodeColumn As System.Data.DataColumn = Columns.Add("Code", GetType(String))
        Public ReadOnly NameColumn As System.Data.DataColumn = Columns.Add("Name", GetType(String))

        Public Sub New()
            MyBase.New("CityCode")
        End Sub
    End Class

End Class
End Namespace
