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

End Namespace
