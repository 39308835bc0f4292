Namespace Global.fenlaVio.Drawing.Image
''' <summary>
''' Image operations for the editor. Each returns a new image and leaves the one it is given as
''' it was, since the editor rebuilds every view from the loaded picture.
''' </summary>
Public Module Dialog

    Public Enum RotateAngle
        None
        RotateAngle90
        RotateAngle180
        RotateAngle270
    End Enum

    ''' <summary>
    ''' FlipX mirrors left-right, FlipXY top-bottom and FlipY both, as the editor's horizontal
    ''' and vertical buttons step through them.
    ''' </summary>
    Public Enum FlipType
        None
        FlipX
        FlipY
        FlipXY
    End Enum

    ''' <summary>Loads the image into memory and releases the file, so it can be saved over.</summary>
    Public Function FromFile(ByVal path As String) As System.Drawing.Image
        Using stream As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Using loaded As System.Drawing.Image = System.Drawing.Image.FromStream(stream)
                Return New System.Drawing.Bitmap(loaded)
            End Using
        End Using
    End Function

    Public Function Resize(ByVal img As System.Drawing.Image, ByVal width As Integer, ByVal height As Integer) As System.Drawing.Image
        Return New System.Drawing.Bitmap(img, width, height)
    End Function

    Public Function Scale(ByVal img As System.Drawing.Image, ByVal factor As Single) As System.Drawing.Image
        Return Resize(img, Math.Max(1, CInt(img.Width * factor)), Math.Max(1, CInt(img.Height * factor)))
    End Function

    Public Function Rotate(ByVal img As System.Drawing.Image, ByVal angle As RotateAngle) As System.Drawing.Image
        Dim types As System.Drawing.RotateFlipType() = {System.Drawing.RotateFlipType.RotateNoneFlipNone, System.Drawing.RotateFlipType.Rotate90FlipNone, System.Drawing.RotateFlipType.Rotate180FlipNone, System.Drawing.RotateFlipType.Rotate270FlipNone}
        Return RotateFlip(img, types(angle))
    End Function

    Public Function Flip(ByVal img As System.Drawing.Image, ByVal type As FlipType) As System.Drawing.Image
        ' A mirror is made of a transpose and a quarter turn: libgdiplus, under Mono, leaves the
        ' plain RotateNoneFlipX and RotateNoneFlipY undone.
        Select Case type
            Case FlipType.FlipX
                Return RotateFlip(RotateFlip(img, System.Drawing.RotateFlipType.Rotate90FlipX), System.Drawing.RotateFlipType.Rotate90FlipNone)
            Case FlipType.FlipXY
                Return RotateFlip(RotateFlip(img, System.Drawing.RotateFlipType.Rotate90FlipX), System.Drawing.RotateFlipType.Rotate270FlipNone)
            Case FlipType.FlipY
                Return RotateFlip(img, System.Drawing.RotateFlipType.Rotate180FlipNone)
            Case Else
                Return RotateFlip(img, System.Drawing.RotateFlipType.RotateNoneFlipNone)
        End Select
    End Function

    Private Function RotateFlip(ByVal img As System.Drawing.Image, ByVal type As System.Drawing.RotateFlipType) As System.Drawing.Image
        Dim result As New System.Drawing.Bitmap(img)
        result.RotateFlip(type)
        Return result
    End Function

End Module
End Namespace
