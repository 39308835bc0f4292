Namespace Global.fenlaVio.Drawing.Format.Border

''' <summary>A border, with the values of the Windows Forms BorderStyle.</summary>
Public Enum BorderStyle
    None = System.Windows.Forms.BorderStyle.None
    FixedSingle = System.Windows.Forms.BorderStyle.FixedSingle
    Fixed3D = System.Windows.Forms.BorderStyle.Fixed3D
End Enum

End Namespace
