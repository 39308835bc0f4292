' Shows one picture in an editor window where it can be resized, turned a quarter at a time,
' mirrored, zoomed for viewing, saved in several formats or opened in an outside program. The form
' keeps an untouched source image and the wanted size, turn and flip as state. Every button only
' changes that state and then calls imgPhotoResize. That method rebuilds the edited picture from
' the source and puts a zoomed copy in the picture box. Save writes the edited picture, not the
' zoomed view, and the form disposes all three images when it closes.
Imports System.IO

Namespace Image
Friend Class frmImageEdit

#Region " Members "

    'name variables
    Private m_PhotoName As String

    'images variables
    Private m_PhotoSelected As System.Drawing.Image
    ''' <summary>
    ''' Result of the last imgPhotoResize pass at the picture's own size; Save and the properties
    ''' dialog read it.
    ''' </summary>
    Private m_PhotoModified As System.Drawing.Image

    ' rotate, flip
    Private m_PhotoRotate As Drawing.Image.Dialog.RotateAngle = Drawing.Image.Dialog.RotateAngle.None
    ''' <summary>
    ''' Kept as state and reapplied on every pass, together with m_PhotoRotate, so repeated clicks
    ''' never stack on the pixels.
    ''' </summary>
    Private m_PhotoFlip As Drawing.Image.Dialog.FlipType = Drawing.Image.Dialog.FlipType.None

    ' other information image
    Private m_ImageEditProgramPath As String = String.Empty
    ''' <summary>
    ''' Stays empty until the picture is tied to a file, and both the plain save and the outside
    ''' program depend on it.
    ''' </summary>
    Private m_FullName As String = String.Empty

    ' info size modify
    Private m_Resizing As Boolean = False
    ''' <summary>
    ''' Target size before the turn is applied, so for a quarter turn it is the shown size with
    ''' width and height swapped.
    ''' </summary>
    Private m_ResizingWidth As Integer = 0
    Private m_ResizingHeight As Integer = 0
    ''' <summary>
    ''' Only handed to and read back from the properties dialog.
    ''' </summary>
    Private m_SizeEgual As Boolean = True

#End Region

#Region " Costructor "

    ''' <summary>
    ''' Only reached through the public constructors, so InitializeComponent runs before any control
    ''' is touched.
    ''' </summary>
    Private Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal File As System.IO.FileInfo, Optional ByVal ImageEditProgramPath As String = "")
        Me.New(fenlaVio.Drawing.Image.Dialog.FromFile(File.FullName), File.Name)

        ' Knowing the file path is what makes the plain save possible, so its button is shown
        ' here.
        m_FullName = File.FullName
        btnSave.Visible = True

        m_ImageEditProgramPath = ImageEditProgramPath
        ' The default empty path names no file, so the button stays hidden unless a real program
        ' path is given.
        btnImageEditProgramPath.Visible = System.IO.File.Exists(ImageEditProgramPath)
    End Sub

    Public Sub New(ByVal image As System.Drawing.Image, ByVal name As String)
        Me.New()

        ' The editor works on its own copy, which it disposes on closing.
        m_PhotoSelected = New System.Drawing.Bitmap(image)
        m_PhotoName = name

        Text = m_PhotoName

        ' The first pass therefore resizes to the picture's own size.
        m_ResizingWidth = image.Width
        m_ResizingHeight = image.Height

        ' Setting the index raises SelectedIndexChanged and starts a pass, and the Load handler
        ' runs another one. Index 9 is also the value every later reset returns to.
        cmbImageZoom.SelectedIndex = 9
    End Sub

#End Region

#Region " Form Event "

    Private Sub frmImageEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imgPhotoResize()
    End Sub

    Private Sub frmImageEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        imgPhotoResize()
    End Sub

    Private Sub frmImageEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The shown copy, the source and the last result are three separate images, so each is
        ' disposed.
        imgPhotoToEdit.Image.Dispose()
        imgPhotoToEdit.Image = Nothing

        m_PhotoSelected.Dispose()
        m_PhotoSelected = Nothing

        m_PhotoModified.Dispose()
        m_PhotoModified = Nothing
    End Sub

#End Region

#Region " Private Function "

    Public Sub imgPhotoResize()
        Try
            ' The toolstrip is disabled while a pass runs, so no button can start another one, and
            ' Finally turns it back on even after an error.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Me.MainToolStrip.Enabled = False

            If Not IsNothing(Me.m_PhotoSelected) Then
                ' Every pass starts again from the loaded image, so rotate and flip are stored as
                ' state and reapplied rather than accumulated on the pixels. The previous pass's
                ' pictures and this pass's steps are released once they are replaced.
                Dim previous As System.Drawing.Image = m_PhotoModified, shown As System.Drawing.Image = imgPhotoToEdit.Image
                ' Each pass starts from the source again.
                m_PhotoModified = m_PhotoSelected

                m_PhotoModified = fenlaVio.Drawing.Image.Dialog.Resize(m_PhotoModified, m_ResizingWidth, m_ResizingHeight)
                Dim resized As System.Drawing.Image = m_PhotoModified
                m_PhotoModified = fenlaVio.Drawing.Image.Dialog.Rotate(m_PhotoModified, m_PhotoRotate)
                Dim turned As System.Drawing.Image = m_PhotoModified
                m_PhotoModified = fenlaVio.Drawing.Image.Dialog.Flip(m_PhotoModified, m_PhotoFlip)
                resized.Dispose() : turned.Dispose()
                If previous IsNot Nothing AndAlso previous IsNot m_PhotoSelected Then previous.Dispose()

                Dim ImageZoom As Single
                ' The "Pagina" entry fits the picture to the box; any other entry is read as a
                ' number before a space, so "150 %" gives 150 / 100 = 1.5.
                If Me.cmbImageZoom.Text <> "Pagina" Then
                    ImageZoom = CSng(Split(Me.cmbImageZoom.Text, " ")(0)) / 100
                Else
                    Dim ImageHeight As Integer = m_PhotoModified.Height
                    Dim ImageWidth As Integer = m_PhotoModified.Width

                    Dim ContainerHeight As Integer = Me.imgPhotoToEdit.Height
                    Dim ContainerWidth As Integer = Me.imgPhotoToEdit.Width

                    ' The scale starts from the box's shorter side and shrinks if the other side
                    ' would overflow. For example, a 400x300 box and an 800x1000 picture take the
                    ' else branch: 300 / 1000 = 0.3, and 0.3 × 800 = 240 fits in 400, so the view
                    ' is 240x300.
                    If ContainerHeight >= ContainerWidth Then
                        ImageZoom = CSng(ContainerWidth / ImageWidth)
                        If (ImageZoom * ImageHeight) > ContainerHeight Then
                            ImageZoom = CSng(ContainerHeight / ImageHeight)
                        End If
                    Else
                        ImageZoom = CSng(ContainerHeight / ImageHeight)
                        If (ImageZoom * ImageWidth) > ContainerWidth Then
                            ImageZoom = CSng(ContainerWidth / ImageWidth)
                        End If
                    End If
                End If


                ' The zoom is for the view only, so m_PhotoModified, which Save writes, keeps the
                ' picture's own size.
                imgPhotoToEdit.Image = fenlaVio.Drawing.Image.Dialog.Scale(m_PhotoModified, ImageZoom)
                ' The old view is released only after the box holds the new one, so the box never
                ' shows a disposed image.
                If shown IsNot Nothing Then shown.Dispose()

                ' The label reports the zoomed view's size, not the size that Save will write.
                lblSize.Text = "Dimensione: " & imgPhotoToEdit.Image.Width & "x" & imgPhotoToEdit.Image.Height & "   "
            End If
        Catch ex As Exception
            ' Errors are shown to the user and not passed on, so event handlers calling this
            ' method get no exception back from it.
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.MainToolStrip.Enabled = True
        End Try
    End Sub

#End Region

#Region " Toolstrip Event "

    Private Sub btnSaveAll_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAll.ButtonClick
        ' Pressing the main part of the split button only opens its list, so the saves are reached
        ' through the items in that list.
        Me.btnSaveAll.ShowDropDown()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' The button is visible only once m_FullName is set, by the file constructor or after
            ' Save As.
            Me.Save(m_FullName)
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnSaveWithName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveWithName.Click
        Try
            With Me.SaveFileDialog
                .Title = "Salva"
                ' The extension the user picks is what Save later uses to choose the format.
                .Filter = "Bitmap|*.bmp|GIF|*.gif|TIFF|*.tif|JPEG|*.jpg|PNG|*.png"
                .FileName = m_PhotoName
                ' With the image-only constructor there is no file, so no folder to start in.
                If m_FullName <> String.Empty Then .InitialDirectory = New System.IO.FileInfo(m_FullName).Directory.FullName
                .OverwritePrompt = True

                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' The file is written before the form switches its state to that file.
                    Me.Save(.FileName)

                    m_FullName = .FileName
                    btnSave.Visible = True

                    ' The saved file becomes the new source, and later plain saves go to it. It
                    ' already holds the resize, turn and flip, so they are not applied again.
                    m_PhotoSelected = fenlaVio.Drawing.Image.Dialog.FromFile(.FileName)
                    m_PhotoRotate = Drawing.Image.Dialog.RotateAngle.None
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.None
                    m_ResizingWidth = m_PhotoSelected.Width
                    m_ResizingHeight = m_PhotoSelected.Height
                    m_PhotoName = Path.GetFileName(.FileName)

                    Me.Text = m_PhotoName

                    ' If the index is already 9, setting it raises no event, so the explicit call
                    ' below makes sure a pass always runs.
                    cmbImageZoom.SelectedIndex = 9
                    imgPhotoResize()
                End If
            End With
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnImageEditProgramPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImageEditProgramPath.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Me.MainToolStrip.Enabled = False

            ' Both the program and a file path are needed, so a picture opened from an image alone
            ' never launches anything.
            If System.IO.File.Exists(m_ImageEditProgramPath) AndAlso m_FullName.Length > 0 Then
                ' Quoted, so a path with spaces reaches the program as one argument.
                System.Diagnostics.Process.Start(m_ImageEditProgramPath, """" & m_FullName & """")
            End If
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.MainToolStrip.Enabled = True
        End Try
    End Sub

    Private Sub btnProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProperties.Click
        Try
            With New frmImageEditProperties
                ' The dialog receives the picture's size as shown, turned but not zoomed.
                .ImageWidth = m_PhotoModified.Width
                .ImageHeight = m_PhotoModified.Height
                .SizeEgual = m_SizeEgual
                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    m_SizeEgual = .SizeEgual
                    ' The resize comes before the turn, so a quarter turn swaps the size back.
                    Dim turned As Boolean = m_PhotoRotate = Drawing.Image.Dialog.RotateAngle.RotateAngle90 OrElse m_PhotoRotate = Drawing.Image.Dialog.RotateAngle.RotateAngle270
                    m_ResizingWidth = If(turned, .ImageHeight, .ImageWidth)
                    m_ResizingHeight = If(turned, .ImageWidth, .ImageHeight)

                    ' The zoom is reset, and a pass then rebuilds the picture at the new size.
                    cmbImageZoom.SelectedIndex = 9
                    imgPhotoResize()
                End If
                ' The dialog is disposed whether it was confirmed or cancelled.
                .Dispose()
            End With
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnRotate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRotate.Click
        Try
            ' Each click steps one place through the cycle None, 270, 180, 90, None.
            Select Case m_PhotoRotate
                Case Drawing.Image.Dialog.RotateAngle.None
                    m_PhotoRotate = Drawing.Image.Dialog.RotateAngle.RotateAngle270
                Case Drawing.Image.Dialog.RotateAngle.RotateAngle90
                    m_PhotoRotate = Drawing.Image.Dialog.RotateAngle.None
                Case Drawing.Image.Dialog.RotateAngle.RotateAngle180
                    m_PhotoRotate = Drawing.Image.Dialog.RotateAngle.RotateAngle90
                Case Drawing.Image.Dialog.RotateAngle.RotateAngle270
                    m_PhotoRotate = Drawing.Image.Dialog.RotateAngle.RotateAngle180
            End Select
            imgPhotoResize()
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnFlipHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFlipHorizontal.Click
        Try
            ' This toggles between None and FlipX, and between FlipXY and FlipY.
            Select Case m_PhotoFlip
                Case Drawing.Image.Dialog.FlipType.None
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.FlipX
                Case Drawing.Image.Dialog.FlipType.FlipX
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.None
                Case Drawing.Image.Dialog.FlipType.FlipXY
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.FlipY
                Case Drawing.Image.Dialog.FlipType.FlipY
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.FlipXY
            End Select
            imgPhotoResize()
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnFlipVertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFlipVertical.Click
        Try
            ' This toggles between None and FlipXY, and between FlipX and FlipY.
            Select Case m_PhotoFlip
                Case Drawing.Image.Dialog.FlipType.None
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.FlipXY
                Case Drawing.Image.Dialog.FlipType.FlipXY
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.None
                Case Drawing.Image.Dialog.FlipType.FlipX
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.FlipY
                Case Drawing.Image.Dialog.FlipType.FlipY
                    m_PhotoFlip = Drawing.Image.Dialog.FlipType.FlipX
            End Select
            imgPhotoResize()
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub cmbImageZoom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbImageZoom.SelectedIndexChanged
        Try
            ' The zoom only changes the view, but the whole pass is rebuilt anyway.
            imgPhotoResize()
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The format comes from the extension, compared in upper case, so ".jpg" and ".JPG" both
    ''' match. An extension outside the five listed, such as ".jpeg", matches no branch and writes
    ''' nothing.
    ''' </summary>
    Private Sub Save(ByVal FileName As String)
        Dim Extension As String = System.IO.Path.GetExtension(FileName).ToUpper

        If Extension = ".BMP" Then
            m_PhotoModified.Save(FileName, System.Drawing.Imaging.ImageFormat.Bmp)
        ElseIf Extension = ".GIF" Then
            m_PhotoModified.Save(FileName, System.Drawing.Imaging.ImageFormat.Gif)
        ElseIf Extension = ".TIF" Then
            m_PhotoModified.Save(FileName, System.Drawing.Imaging.ImageFormat.Tiff)
        ElseIf Extension = ".JPG" Then
            m_PhotoModified.Save(FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        ElseIf Extension = ".PNG" Then
            m_PhotoModified.Save(FileName, System.Drawing.Imaging.ImageFormat.Png)
        End If
    End Sub

#End Region

End Class
End Namespace
