Namespace Global.fenlaVio.Drawing.Format.Common

''' <summary>What kind of value a field holds.</summary>
Public Enum Value
    CheckBool
    [Date]
    Number
    Money
    Text
    ListValue
End Enum

''' <summary>How a number is kept.</summary>
Public Enum Numeric
    [Integer]
    [Double]
End Enum

''' <summary>How thick a drawn line is: its width in pixels.</summary>
Public Enum Weight
    Thin = 1
    Normal = 2
    Thick = 3
End Enum

End Namespace
