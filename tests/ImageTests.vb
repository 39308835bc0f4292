Imports W = fenlaVio.Windows.Form
Imports fenlaVio.Windows.Form.ImageGallery

''' <summary>
''' The editor and gallery are driven through their toolbars and private controls; images are
''' compared by size and by which corner holds the red square, and saved files are read through an
''' in-memory copy so the test never holds them open.
''' </summary>
Public Class ImageTests

    ''' <summary>A white 40x20 picture with a red corner at the top left.</summary>
    Private Shared Function Picture() As Bitmap
        ' The red 5 by 5 square marks the top left, so any rotation or flip shows as a move of the
        ' red corner.
        Dim bmp As New Bitmap(40, 20)
        Using g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Red, 0, 0, 5, 5)
        End Using
        Return bmp
    End Function

    Private Shared Function Folder() As String
        ' A fresh, uniquely named folder per call keeps tests from seeing each other's files.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "immagini" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    Private Shared Function Red(img As Image) As String
        Dim bmp = CType(img, Bitmap)
        ' Samples one pixel in from each corner, ordered top left, top right, bottom left, bottom
        ' right; a strongly red, weakly green pixel counts as the square, so "..R." means it lies
        ' at the bottom left.
        Dim corners = {New Point(1, 1), New Point(bmp.Width - 2, 1), New Point(1, bmp.Height - 2), New Point(bmp.Width - 2, bmp.Height - 2)}
        Return String.Join("", corners.Select(Function(p) If(bmp.GetPixel(p.X, p.Y).R > 200 AndAlso bmp.GetPixel(p.X, p.Y).G < 80, "R", ".")))
    End Function

    Private Shared Sub Press(f As Form, name As String)
        ' The search includes nested items, so buttons inside drop-downs are found too.
        Find(Of ToolStrip)(f, "MainToolStrip").Items.Find(name, True).First().PerformClick()
    End Sub

    Private Shared Function Shown(f As Form) As String
        Dim img = Find(Of PictureBox)(f, "imgPhotoToEdit").Image
        ' Size of the image the picture box holds, which follows the zoom, then the red-corner
        ' pattern.
        Return img.Width & "x" & img.Height & " " & Red(img)
    End Function

    ''' <summary>Saves through "Salva con nome", typing path in the save dialog.</summary>
    Private Shared Sub SaveAs(f As Form, path As String)
        Answer("DialogForm", Sub(d)
                                 ' The last plain combo of the save dialog takes the file name.
                                 d.Controls.OfType(Of System.Windows.Forms.ComboBox).Where(Function(c) c.GetType() Is GetType(System.Windows.Forms.ComboBox)).Last().Text = path
                                 d.Controls.OfType(Of System.Windows.Forms.Button).First(Function(b) b.Text = "Save").PerformClick()
                             End Sub, Sub() CType(Find(Of ToolStrip)(f, "MainToolStrip").Items("btnSaveAll"), ToolStripSplitButton).DropDownItems("btnSaveWithName").PerformClick())
    End Sub

    ''' <summary>Opens the properties window, types width if given, and answers OK or Cancel.</summary>
    Private Shared Function Properties(f As Form, button As String, Optional width As String = Nothing) As String
        Dim seen As String = Nothing
        Answer("frmImageEditProperties",
            Sub(p)
                ' Reports width, height and the keep-proportions box as shown, then types a width;
                ' raising Validating makes the box apply it before the button is pressed.
                Dim box = Find(Of W.MultiBox)(p, "txtWidth")
                seen = box.Value & "x" & Find(Of W.MultiBox)(p, "txtHeight").Value & " " & Find(Of CheckBox)(p, "chkSizeEgual").Checked
                If width IsNot Nothing Then
                    box.Value = width
                    Raise(box, "OnValidating", New System.ComponentModel.CancelEventArgs())
                End If
                Ui.Click(p, button)
            End Sub, Sub() Press(f, "btnProperties"))
        Return seen
    End Function

    <Fact>
    Public Sub EditorZoomsRotatesFlipsResizesAndSaves()
        Dim dir = Folder()
        Dim path = IO.Path.Combine(dir, "foto.png")
        Picture().Save(path, Imaging.ImageFormat.Png)
        Dim seen As New List(Of String)
        Answer("frmImageEdit",
            Sub(f)
                Dim zoom = CType(Find(Of ToolStrip)(f, "MainToolStrip").Items("cmbImageZoom"), ToolStripComboBox)
                Dim status = Find(Of StatusStrip)(f, "MainStatus").Items("lblSize")
                seen.Add(f.Text & " " & zoom.Text & " " & status.Text.Trim())
                ' 200 % gives a shown image of 80 by 40; index 11 is the fit-to-page entry, and
                ' index 9 returns the view to the picture's own size for the later checks.
                zoom.Text = "200 %" : zoom.SelectedIndex = 10
                seen.Add(Shown(f))
                zoom.SelectedIndex = 11
                seen.Add(zoom.Text)
                zoom.SelectedIndex = 9
                Dim before = Find(Of PictureBox)(f, "imgPhotoToEdit").Image
                ' Two horizontal flips cancel out, but each replaces the image: the one held
                ' before is disposed, so reading its Width throws.
                Press(f, "btnFlipHorizontal") : Press(f, "btnFlipHorizontal")
                Assert.Throws(Of ArgumentException)(Function() before.Width)
                ' Each rotation is a quarter turn that moves the red corner from top left to
                ' bottom left, then bottom right, then top right, and back after four.
                For i = 1 To 4
                    Press(f, "btnRotate")
                    seen.Add(Shown(f))
                Next
                ' The flips then move the corner in turn: horizontal to top right, vertical to
                ' bottom right, horizontal to bottom left, vertical back to top left.
                Press(f, "btnFlipHorizontal") : seen.Add(Shown(f))
                Press(f, "btnFlipVertical") : seen.Add(Shown(f))
                Press(f, "btnFlipHorizontal") : seen.Add(Shown(f))
                Press(f, "btnFlipVertical") : seen.Add(Shown(f))
                ' Without an external program its button is hidden.
                seen.Add(CStr(Find(Of ToolStrip)(f, "MainToolStrip").Items("btnImageEditProgramPath").Visible))
                ' Proportions are kept, so width 80 makes the height 40.
                seen.Add(Properties(f, "btnOK", "80"))
                seen.Add(Shown(f))
                ' Plain save writes over the opened file.
                CType(Find(Of ToolStrip)(f, "MainToolStrip").Items("btnSaveAll"), ToolStripSplitButton).DropDownItems("btnSave").PerformClick()
                f.Close()
            End Sub, Sub() W.Image.Dialog.Edit(New IO.FileInfo(path)))
        Assert.Equal({"foto.png 100 % Dimensione: 40x20", "80x40 R...", "Pagina",
                      "20x40 ..R.", "40x20 ...R", "20x40 .R..", "40x20 R...",
                      "40x20 .R..", "40x20 ...R", "40x20 ..R.", "40x20 R...", "False",
                      "40x20 True", "80x40 R..."}, seen)
        ' Saved over its own file, which the editor left unlocked, in the format of its extension.
        Using saved = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(path)))
            Assert.Equal(New Size(80, 40), saved.Size)
            Assert.Equal(Imaging.ImageFormat.Png.Guid, saved.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub EditorSavesAsANewFileAndGoesOnWithIt()
        Dim dir = Folder()
        Dim path = IO.Path.Combine(dir, "foto.png"), copy = IO.Path.Combine(dir, "la copia.bmp")
        Picture().Save(path, Imaging.ImageFormat.Png)
        Dim program = IO.Path.Combine(dir, "editor.sh"), args = IO.Path.Combine(dir, "args")
        ' A shell script that writes each argument followed by a bar to the args file, so the test
        ' sees exactly what the editor passed.
        IO.File.WriteAllText(program, "#!/bin/sh" & vbLf & "printf '%s|' ""$@"" > " & args & vbLf)
        ' The script must be executable for the editor to start it.
        Process.Start("chmod", "+x " & program).WaitForExit()
        Dim title As String = Nothing, external As Boolean, seen As New List(Of String)
        Dim file = Function()
                       Using saved = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(copy)))
                           Return saved.Width & "x" & saved.Height & " " & Red(saved)
                       End Using
                   End Function
        Answer("frmImageEdit",
            Sub(f)
                external = Find(Of ToolStrip)(f, "MainToolStrip").Items("btnImageEditProgramPath").Visible
                Press(f, "btnRotate")
                ' Save as moves the editor onto the new file: the title changes, and later saves
                ' and the external program use the copy.
                SaveAs(f, copy)
                title = f.Text
                seen.Add(Shown(f)) : seen.Add(file())
                ' Saving again writes the copy, still rotated, not the original.
                CType(Find(Of ToolStrip)(f, "MainToolStrip").Items("btnSaveAll"), ToolStripSplitButton).DropDownItems("btnSave").PerformClick()
                seen.Add(file())
                Press(f, "btnImageEditProgramPath")
                f.Close()
            End Sub, Sub() W.Image.Dialog.Edit(New IO.FileInfo(path), program))
        Assert.True(external)
        Assert.True(WaitFor(Function() IO.File.Exists(args), 5))
        ' One argument, the copy's path, arrives whole despite the space in its name.
        Assert.Equal(copy & "|", IO.File.ReadAllText(args))
        Assert.Equal("la copia.bmp", title)
        Assert.Equal({"20x40 ..R.", "20x40 ..R.", "20x40 ..R."}, seen)
        Using saved = Image.FromFile(copy)
            Assert.Equal(New Size(20, 40), saved.Size)
            ' The copy is written in the format its extension names, bitmap here.
            Assert.Equal(Imaging.ImageFormat.Bmp.Guid, saved.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub EditorSavesAndReportsThePictureAtItsOwnSizeWhateverTheZoom()
        Dim path = IO.Path.Combine(Folder(), "foto.png")
        Picture().Save(path, Imaging.ImageFormat.Png)
        Dim size As String = Nothing
        Answer("frmImageEdit",
            Sub(f)
                ' Zooming to half changes only the view; the properties and the saved file keep 40
                ' by 20.
                CType(Find(Of ToolStrip)(f, "MainToolStrip").Items("cmbImageZoom"), ToolStripComboBox).Text = "50 %"
                size = Properties(f, "btnCancel")
                CType(Find(Of ToolStrip)(f, "MainToolStrip").Items("btnSaveAll"), ToolStripSplitButton).DropDownItems("btnSave").PerformClick()
                f.Close()
            End Sub, Sub() W.Image.Dialog.Edit(New IO.FileInfo(path)))
        Assert.Equal("40x20 True", size)
        Using saved = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(path)))
            Assert.Equal(New Size(40, 20), saved.Size)
        End Using
    End Sub

    <Fact>
    Public Sub PropertiesAfterAQuarterTurnTakeTheSizeAsShown()
        Dim seen As New List(Of String)
        Answer("frmImageEdit",
            Sub(f)
                ' After a quarter turn the properties read 20 by 40, and width 40 with proportions
                ' kept gives 40 by 80.
                Press(f, "btnRotate")
                seen.Add(Properties(f, "btnOK"))
                seen.Add(Shown(f))
                Properties(f, "btnOK", "40")
                seen.Add(Shown(f))
                f.Close()
            End Sub, Sub() W.Image.Dialog.Edit(Picture(), "foto.png"))
        Assert.Equal({"20x40 True", "20x40 ..R.", "40x80 ..R."}, seen)
    End Sub

    <Fact>
    Public Sub EditorOfAnImageSavesItAsAFileAndLeavesTheCallersImage()
        Dim copy = IO.Path.Combine(Folder(), "copia.png")
        Dim bmp = Picture()
        Answer("frmImageEdit",
            Sub(f)
                SaveAs(f, copy)
                f.Close()
            End Sub, Sub() W.Image.Dialog.Edit(bmp, "foto.png"))
        ' The caller's bitmap must still be readable and unchanged after the editor closes.
        Assert.Equal("R...", Red(bmp))
        Using saved = Image.FromFile(copy)
            Assert.Equal(New Size(40, 20), saved.Size)
        End Using
    End Sub

    Private Shared Function Gallery(dir As String, Optional numbered As Boolean = False, Optional desc As Boolean = False) As ImageGalleryPreview
        ' Five images in five formats, given write times one day apart in this order, plus a text
        ' file that must not be listed.
        Dim names = {"c.png", "a.jpg", "b.gif", "d.bmp", "e.tif"}
        For i = 0 To names.Length - 1
            Dim file = IO.Path.Combine(dir, names(i))
            Dim format = {Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Gif, Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Tiff}(i)
            Picture().Save(file, format)
            IO.File.SetLastWriteTime(file, #1/1/2020#.AddDays(i))
        Next
        IO.File.WriteAllText(IO.Path.Combine(dir, "note.txt"), "x")
        Dim g As New ImageGalleryPreview With {.ImagePath = dir, .NumberOnItem = numbered, .FillDesc = desc}
        ' The width is set on the hosting form so the list has room; ImageFill then reads the
        ' folder.
        Host(g).Width = 600
        g.ImageFill()
        Return g
    End Function

    Private Shared Function Names(g As ImageGalleryPreview) As String
        Return String.Join("|", CType(Field(g, "lvPhotoImage"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub GalleryListsTheFolderImagesByDate()
        Dim g = Gallery(Folder())
        Dim selected As New List(Of String)
        AddHandler g.SelectedThumbChanged, Sub(i, file) selected.Add(i & ":" & file.Name)
        ' Items follow write time, oldest first, not file names, and the count label agrees.
        Assert.Equal("c.png|a.jpg|b.gif|d.bmp|e.tif", Names(g))
        Assert.Equal(5, g.ItemsCount)
        Assert.Equal("5 elementi", CType(Field(g, "lblCount"), ToolStripItem).Text)
        ' Setting the index raises SelectedThumbChanged with the index and file; ItemByIndex gives
        ' Nothing past the end.
        g.ImageIndex = 2
        Assert.Contains("2:b.gif", selected)
        Assert.Equal("d.bmp", g.ItemByIndex(3).Name)
        Assert.Null(g.ItemByIndex(5))
        g.ParentForm.Dispose()

        Dim numbered = Gallery(Folder(), True, True)
        ' Numbering and descending order together give newest first, numbered from 1.
        Assert.Equal("1: e.tif|2: d.bmp|3: b.gif|4: a.jpg|5: c.png", Names(numbered))
        numbered.ParentForm.Dispose()
    End Sub

    <Fact>
    Public Sub GalleryFillsTheFolderItIsGiven()
        Dim g = Gallery(Folder())
        Dim other = Folder()
        Picture().Save(IO.Path.Combine(other, "z.png"), Imaging.ImageFormat.Png)
        ' Turning the preview on starts the thumbnail thread; the pause lets it get going before
        ' ImageFill switches folder under it.
        g.ImagePreview = True
        Dim first = CType(Field(g, "m_threadThumbFill"), Threading.Thread)
        Threading.Thread.Sleep(300)
        ' Filling another folder replaces the list and the path label and starts a second thread;
        ' once both end, the image list holds only the placeholder and the one new thumbnail.
        g.ImageFill(other)
        Assert.Equal("z.png", Names(g))
        Assert.Equal(other, g.ImagePath)
        Assert.Equal(other, CType(Field(g, "lblImagePath"), ToolStripItem).Text)
        Dim second = CType(Field(g, "m_threadThumbFill"), Threading.Thread)
        Assert.True(WaitFor(Function() Not first.IsAlive AndAlso Not second.IsAlive))
        Application.DoEvents()
        Assert.Equal(2, CType(Field(g, "lvPhotoImage"), ListView).LargeImageList.Images.Count)
        g.ParentForm.Dispose()
    End Sub

    <Fact>
    Public Sub GalleryLoadsThumbnailsInTheBackgroundAndRestoresThePlaceholders()
        Dim dir = Folder()
        Dim g = Gallery(dir)
        Dim list = CType(Field(g, "lvPhotoImage"), ListView)
        ' One picture is open in another program, for reading only.
        Using held As New IO.FileStream(IO.Path.Combine(dir, "c.png"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            g.ImagePreview = True
            Dim thread = CType(Field(g, "m_threadThumbFill"), Threading.Thread)
            Assert.True(WaitFor(Function() thread.ThreadState = Threading.ThreadState.Stopped))
        End Using
        Application.DoEvents()
        ' Image list index 0 is the placeholder, so the five thumbnails take indexes 1 to 5, at
        ' the gallery's thumbnail size.
        Assert.Equal({1, 2, 3, 4, 5}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex).ToArray())
        Assert.Equal(g.ImageSize, list.LargeImageList.ImageSize)
        g.ImageIndex = 1
        Assert.Equal("Dim.: 40x20", CType(Field(g, "lblImageSize"), ToolStripItem).Text)
        ' Turning the preview off points every item back to the placeholder and drops the
        ' thumbnails.
        g.ImagePreview = False
        Assert.Equal({0, 0, 0, 0, 0}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex).ToArray())
        Assert.Equal(1, list.LargeImageList.Images.Count)
        g.ParentForm.Dispose()
    End Sub

    <Fact>
    Public Sub GalleryRenamesDeletesRemovesAndUpdatesTheSelectedImage()
        Dim dir = Folder()
        Dim g = Gallery(dir, True)
        g.ImageIndex = 1
        ' The rename form's single text box takes the new name; the file is renamed on disk and
        ' keeps its place and number in the list.
        Answer("Form", Sub(f)
                           f.Controls.OfType(Of System.Windows.Forms.TextBox).Single().Text = "nuovo.jpg"
                           f.Controls.OfType(Of System.Windows.Forms.Button).First(Function(b) b.Text = "OK").PerformClick()
                       End Sub, Sub() g.ImageRename())
        Assert.True(IO.File.Exists(IO.Path.Combine(dir, "nuovo.jpg")))
        Assert.Equal("1: c.png|2: nuovo.jpg|3: b.gif|4: d.bmp|5: e.tif", Names(g))

        Dim asked As String = Nothing
        ' btn02 declines the confirmation and leaves the file; btn01 deletes it from disk and
        ' list.
        Dim confirm = Sub(button As String)
                          Answer("frmMessageBox", Sub(f)
                                                      asked = Find(Of Control)(f, "lblMessage").Text
                                                      Ui.Click(f, button)
                                                  End Sub, Sub() g.ImageDelete())
                      End Sub
        confirm("btn02")
        Assert.Contains("nuovo.jpg", asked)
        Assert.True(IO.File.Exists(IO.Path.Combine(dir, "nuovo.jpg")))
        confirm("btn01")
        Assert.False(IO.File.Exists(IO.Path.Combine(dir, "nuovo.jpg")))
        ' Numbers stay with their items after a deletion, so 2 is simply missing.
        Assert.Equal("1: c.png|3: b.gif|4: d.bmp|5: e.tif", Names(g))

        g.ImageIndex = 0
        ' Removing only takes the item out of the list; the file stays on disk.
        g.ImageRemove()
        Assert.True(IO.File.Exists(IO.Path.Combine(dir, "c.png")))
        Assert.Equal("3 elementi", CType(Field(g, "lblCount"), ToolStripItem).Text)

        g.ImageIndex = 0
        Dim list = CType(Field(g, "lvPhotoImage"), ListView)
        ' Update reloads the selected item's picture, appending its thumbnail as the last image
        ' and reading its size.
        CType(Field(g, "btnUpdate"), ToolStripItem).PerformClick()
        Assert.Equal(list.LargeImageList.Images.Count - 1, list.Items(0).ImageIndex)
        Assert.Equal(New Size(40, 20), CType(list.Items(0), ImageGalleryPreview.ImageGalleryItem).ImageSize)
        g.ParentForm.Dispose()
    End Sub

    <Fact>
    Public Sub GalleryMovesTheSelectedImageAndSavesTheOrderAsPrefixes()
        Dim dir = Folder()
        Dim g = Gallery(dir)
        g.ImageIndex = 2
        ' Moves swap the selected image with the target position: up swaps indexes 2 and 1 and the
        ' selection follows; last swaps it with the final item, first with item 0, down with the
        ' next one.
        g.MoveSelectedImage(ImageGalleryPreview.MoveDirection.UP)
        Assert.Equal("c.png|b.gif|a.jpg|d.bmp|e.tif", Names(g))
        Assert.Equal(1, g.ImageIndex)
        g.MoveSelectedImage(ImageGalleryPreview.MoveDirection.LAST)
        Assert.Equal("c.png|e.tif|a.jpg|d.bmp|b.gif", Names(g))
        g.MoveSelectedImage(ImageGalleryPreview.MoveDirection.FIRST)
        Assert.Equal("b.gif|e.tif|a.jpg|d.bmp|c.png", Names(g))
        g.MoveSelectedImage(ImageGalleryPreview.MoveDirection.DOWN)
        Assert.Equal("e.tif|b.gif|a.jpg|d.bmp|c.png", Names(g))

        ' Saving the order renames each file with a three-digit prefix counting down from the item
        ' count, so the first of five becomes 005_ and the last 001_, and each item then points at
        ' its renamed file.
        g.SaveOrder()
        Assert.Equal("005_e.tif", g.ItemByIndex(0).Name)
        Assert.True(g.ItemByIndex(0).Exists)
        Dim files = Function() IO.Directory.GetFiles(dir).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(n) n).ToArray()
        Assert.Equal({"001_c.png", "002_d.bmp", "003_a.jpg", "004_b.gif", "005_e.tif", "note.txt"}, files())
        g.ImageFill()
        ' After a refill, a second save still leaves six files, each with a single prefix, so
        ' existing prefixes are replaced rather than stacked.
        g.SaveOrder(True)
        Assert.Equal({"001_c.png", "002_d.bmp", "003_a.jpg", "004_b.gif", "005_e.tif", "note.txt"}.Length, files().Length)
        Assert.All(files().Take(5), Sub(n) Assert.Matches("^00[1-5]_[a-e]\.", n))
        g.ParentForm.Dispose()
    End Sub

End Class
