Namespace Global.fenlaVio.Common.Constant
''' <summary>
''' The shown text of the "no choice" row that lists put first.
''' </summary>
Public Module Empty
    Public Const Display As String = "[Nessuno]"
End Module
End Namespace
