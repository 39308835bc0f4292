' A Windows Forms user control that lists the image files of one folder in a list view. When
' preview is on, it replaces each item's generic icon with a thumbnail built on a background
' thread. ImageFill reads and sorts the folder and creates one ImageGalleryItem per image file,
' each pointing at image 0, the placeholder. The worker Thumb_Image_Fill then walks the items by
' position, loads each file through FromFile, appends the thumbnail to the image list and repoints
' the item. Each of the worker's control accesses goes through a helper that marshals to the UI
' thread with Invoke. The worker thread field is shared state: it is aborted and joined before the
' list is rebuilt and when the host form closes or is disposed.
Imports System.IO
Imports fenlaVio.IO
Imports System.Threading
Imports System.Windows.Forms.ListView

Imports System.Drawing.Imaging
Imports fenlaVio.Windows.Form.MessageBox
Imports fenlaVio.Windows.Form.Image

Namespace ImageGallery
Public Class ImageGalleryPreview

#Region "Private member"

    ''' <summary>
    ''' Holds the thread that runs Thumb_Image_Fill. A Thread can be started only once, so a stopped
    ''' one is replaced by a new instance before each run.
    ''' </summary>
    Private m_threadThumbFill As Thread

    ''' <summary>
    ''' The worker also reads this flag before each item. Turning it off makes the worker leave its
    ''' loop and restore the placeholder icons.
    ''' </summary>
    Private m_ImagePreview As Boolean
    ''' <summary>
    ''' When set, item texts carry a 1-based position prefix "n: name". Rename keeps that prefix by
    ''' splitting on the first colon.
    ''' </summary>
    Private m_NumberOnItem As Boolean
    ''' <summary>
    ''' Passed as the descending flag to the date-time comparer that sorts the folder listing in
    ''' ImageFill.
    ''' </summary>
    Private m_FillDesc As Boolean
    Private m_ImagePath As String
    Private m_EditImageOnMouseDoubleClick As Boolean

    ''' <summary>
    ''' Thumbnail size used in preview mode. Without preview, the image list uses 48x48 instead.
    ''' </summary>
    Private m_ThumbSize As Size

#End Region

#Region "Class declaration"

    ''' <summary>
    ''' A list view item that also carries the file path parts and the pixel size of the source
    ''' image. ImageSize stays empty until FromFile has loaded that file.
    ''' </summary>
    Public Class ImageGalleryItem

        Inherits System.Windows.Forms.ListViewItem

        Public FullName As String
        Public FileName As String
        Public Directory As String
        Public Extension As String
        Public ImageSize As Size

        Sub New(ByVal text As String)
            MyBase.New(text)
        End Sub

        ''' <summary>
        ''' Copies the text, file fields, image size and image index onto another item, while its
        ''' position in the list stays the same. MoveSelectedImage swaps two items by chaining three
        ''' of these copies through a temporary item.
        ''' </summary>
        Public Sub CopyTo(ByVal n As Int16, ByVal listviewitem As ImageGalleryItem)
            listviewitem.Text = Me.Text
            listviewitem.FullName = Me.FullName
            listviewitem.FileName = Me.FileName
            listviewitem.Directory = Me.Directory
            listviewitem.Extension = Me.Extension
            listviewitem.ImageSize = Me.ImageSize
            listviewitem.ImageIndex = Me.ImageIndex
        End Sub

    End Class

#End Region

#Region "Event declaration"

    ''' <summary>
    ''' Raised at the end of the ImagePreview setter with the new value, even when the value did not
    ''' change.
    ''' </summary>
    Public Event Preview_Changed(ByVal value As Boolean)

    Public Event SelectedThumbChanged(ByVal Index As Integer, ByVal ImageFile As FileInfo)
    Public Event ThumbMouseDoubleClick(ByVal Index As Integer, ByVal ImageFile As FileInfo)

#End Region

#Region "Costructor"
    ''' <summary>
    ''' The thread is created unstarted here, so ImagePreview can tell a first run (Unstarted) from
    ''' a finished one (Stopped). The control has no parent form yet at construction, so the form's
    ''' events are hooked in Load.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The thumbnail worker is started by ImagePreview or ImageFill.
        Me.m_threadThumbFill = New Thread(New ThreadStart(AddressOf Thumb_Image_Fill))
        ' Thumbnails default to 100x100. ImageSize exposes this value read-only.
        Me.m_ThumbSize = New Size(100, 100)
        AddHandler Me.Load, AddressOf ImageGalleryPreview_Load
    End Sub
#End Region

    ''' <summary>
    ''' Hooks the host form so the worker is stopped when the form starts closing and again when it
    ''' is disposed. The second call finds the thread no longer alive and does nothing.
    ''' </summary>
    Private Sub ImageGalleryPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        AddHandler Me.ParentForm.Disposed, AddressOf FormParent_Disposed
        AddHandler Me.ParentForm.FormClosing, AddressOf FormParent_Closing
    End Sub

    Private Sub FormParent_Disposed(ByVal sender As Object, ByVal e As EventArgs)
        ImageGalleryPreview_Disposed(sender, e)
    End Sub

    Private Sub FormParent_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        ImageGalleryPreview_Disposed(sender, e)
    End Sub

#Region "Properties"

    Public Property MultiSelect() As Boolean
        Get
            Return Me.lvPhotoImage.MultiSelect
        End Get
        Set(ByVal value As Boolean)
            Me.lvPhotoImage.MultiSelect = value
        End Set
    End Property

    Public ReadOnly Property SelectedItems() As ListView.SelectedListViewItemCollection
        Get
            Return Me.lvPhotoImage.SelectedItems
        End Get
    End Property

    Public ReadOnly Property ItemsCount() As Integer
        Get
            Return Me.lvPhotoImage.Items.Count
        End Get
    End Property

    Public Property ImagePath() As String
        Get
            Return Me.m_ImagePath
        End Get
        Set(ByVal value As String)
            Me.m_ImagePath = value
            Me.lblImagePath.Text = value
        End Set
    End Property

    Public Property ImagePreview() As Boolean
        Get
            Return Me.m_ImagePreview
        End Get
        Set(ByVal value As Boolean)
            Me.m_ImagePreview = value
            Me.btnPreview.Checked = value
            ' Preview on starts the worker only when it is Unstarted or Stopped; in any other
            ' state the current run keeps going and keeps reading the flag. Before the start,
            ' SetImageResource resets the image list at thumbnail size with the placeholder at
            ' index 0, so the worker's thumbnails get indexes 1, 2 and so on. Preview off clears
            ' at once only when no worker is alive; otherwise the worker sees the flag at its next
            ' item and calls ClearListView itself.
            If Me.m_ImagePreview Then
                Select Case Me.m_threadThumbFill.ThreadState
                    Case Threading.ThreadState.Stopped
                        ' A finished Thread cannot be restarted, so a fresh one is built for the
                        ' new run.
                        Me.m_threadThumbFill = New Thread(New ThreadStart(AddressOf Thumb_Image_Fill))
                        Me.ImageListPhoto.ImageSize = Me.m_ThumbSize
                        SetImageResource()
                        Me.m_threadThumbFill.Start()
                    Case Threading.ThreadState.Unstarted
                        Me.ImageListPhoto.ImageSize = Me.m_ThumbSize
                        SetImageResource()
                        Me.m_threadThumbFill.Start()
                End Select
            Else
                If Not Me.m_threadThumbFill.IsAlive Then ClearListView()
            End If
            RaiseEvent Preview_Changed(value)
        End Set
    End Property

    Public Property ImageIndex() As Integer
        Get
            ' Returns the index of the first selected item, or -1 when nothing is selected.
            Dim imageIdx As Integer = -1
            If Me.lvPhotoImage.SelectedItems.Count > 0 Then
                imageIdx = Me.lvPhotoImage.SelectedItems(0).Index
            End If
            Return imageIdx
        End Get
        Set(ByVal value As Integer)
            ' With an empty list the setter does nothing. Otherwise value must lie in 0 to
            ' ItemsCount-1, because Items(value) indexes directly. Only that item stays selected,
            ' and the list scrolls to it.
            If Me.lvPhotoImage.Items.Count > 0 Then
                If Me.lvPhotoImage.SelectedItems.Count > 0 Then
                    Me.lvPhotoImage.SelectedItems.Clear()
                End If
                Me.lvPhotoImage.Items(value).Selected = True
                Me.lvPhotoImage.EnsureVisible(value)
                Return
            End If
        End Set
    End Property

    Public Property EditImageOnMouseDoubleClick() As Boolean
        Get
            Return Me.m_EditImageOnMouseDoubleClick
        End Get
        Set(ByVal value As Boolean)
            Me.m_EditImageOnMouseDoubleClick = value
        End Set
    End Property

    Public ReadOnly Property ImageSize() As Size
        Get
            Return Me.m_ThumbSize
        End Get
    End Property

    Public Property HideSelection() As Boolean
        Get
            Return Me.lvPhotoImage.HideSelection
        End Get
        Set(ByVal value As Boolean)
            Me.lvPhotoImage.HideSelection = value
        End Set
    End Property

    Public Property NumberOnItem() As Boolean
        Get
            Return Me.m_NumberOnItem
        End Get
        Set(ByVal value As Boolean)
            Me.m_NumberOnItem = value
        End Set
    End Property

    Public Property FillDesc() As Boolean
        Get
            Return Me.m_FillDesc
        End Get
        Set(ByVal value As Boolean)
            Me.m_FillDesc = value
        End Set
    End Property

    Public Function ItemByIndex(ByVal index As Integer) As System.IO.FileInfo
        ' Returns Nothing only for an index at or past the count. As a side effect, it updates the
        ' size label when the item's size has already been measured.
        If index >= Me.lvPhotoImage.Items.Count Then Return Nothing
        Dim imgItem As ImageGalleryItem = Me.lvPhotoImage.Items(index)
        If Not imgItem.ImageSize.IsEmpty Then
            lblImageSize.Text = "Dim.: " & imgItem.ImageSize.Width & "x" & imgItem.ImageSize.Height
        End If
        Return New System.IO.FileInfo(imgItem.FullName)
    End Function

#End Region

#Region "Thread"

    ''' <summary>
    ''' Each helper in this region checks InvokeRequired. From the worker, it calls itself again
    ''' through a delegate with Control.Invoke, which blocks the worker until the UI thread has run
    ''' the call. On the UI thread it acts directly.
    ''' </summary>
    Private Delegate Function GetlvPhotoImageItemCallback(ByVal index As Integer) As ImageGalleryItem
    Private Function GetlvPhotoImageItem(ByVal index As Integer) As ImageGalleryItem
        If Me.lvPhotoImage.InvokeRequired Then
            Dim callBack As New GetlvPhotoImageItemCallback(AddressOf GetlvPhotoImageItem)
            Return Me.Invoke(callBack, New Object() {index})
        Else
            Return Me.lvPhotoImage.Items(index)
        End If
    End Function

    Private Delegate Sub AddImageListPhotoCallback(ByVal img As System.Drawing.Image)
    ''' <summary>
    ''' Appends at the end of the image list, so the new image's index is Images.Count-1; callers
    ''' rely on this.
    ''' </summary>
    Private Sub AddImageListPhoto(ByVal img As System.Drawing.Image)
        If Me.lvPhotoImage.InvokeRequired Then
            Dim callBack As New AddImageListPhotoCallback(AddressOf AddImageListPhoto)
            Me.Invoke(callBack, New Object() {img})
        Else
            Me.ImageListPhoto.Images.Add(img)
        End If
    End Sub

    Private Delegate Sub SetlvPhotoImageIndexCallback(ByVal ItemIndex As Integer, ByVal ImageIndex As Integer)
    Private Sub SetlvPhotoImageIndex(ByVal ItemIndex As Integer, ByVal ImageIndex As Integer)
        If Me.lvPhotoImage.InvokeRequired Then
            Dim callBack As New SetlvPhotoImageIndexCallback(AddressOf SetlvPhotoImageIndex)
            Me.Invoke(callBack, New Object() {ItemIndex, ImageIndex})
        Else
            Me.lvPhotoImage.Items(ItemIndex).ImageIndex = ImageIndex
        End If
    End Sub

    Private Delegate Sub ClearListViewCallback()
    ''' <summary>
    ''' Used when preview ends. It rebuilds the image list with only the placeholder, points every
    ''' item back at index 0, and sets the progress bar to full.
    ''' </summary>
    Private Sub ClearListView()
        If Me.lvPhotoImage.InvokeRequired Then
            Dim callBack As New ClearListViewCallback(AddressOf ClearListView)
            Me.Invoke(callBack)
        Else
            Me.lvPhotoImage.BeginUpdate()
            Me.ImageListPhoto.Images.Clear()
            ' 48x48 matches the non-preview icon size used by ImageFill.
            Me.ImageListPhoto.ImageSize = New Size(48, 48)
            Dim pic As New PictureBox
            pic.BackColor = Color.White
            pic.Size = Me.ImageListPhoto.ImageSize
            pic.SizeMode = PictureBoxSizeMode.CenterImage
            ' The placeholder resource is centered, not scaled, on a white box the size of the
            ' list's images, then rendered into a bitmap of that size.
            Dim bm As New System.Drawing.Bitmap(Me.ImageListPhoto.ImageSize.Width, Me.ImageListPhoto.ImageSize.Height)
            pic.Image = My.Resources.generic_picture
            pic.DrawToBitmap(bm, pic.ClientRectangle)
            Me.ImageListPhoto.Images.Add(bm)

            Dim LVItem As ImageGalleryItem

            For Each LVItem In Me.lvPhotoImage.Items
                LVItem.ImageIndex = 0
            Next

            Me.pb.Value = Me.pb.Maximum
            Me.lvPhotoImage.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Does the same as ClearListView but at m_ThumbSize and without marshalling, so it must run on
    ''' the UI thread. ImagePreview calls it just before starting the worker.
    ''' </summary>
    Private Sub SetImageResource()
        Me.lvPhotoImage.BeginUpdate()
        Me.ImageListPhoto.Images.Clear()
        Me.ImageListPhoto.ImageSize = Me.m_ThumbSize
        Dim pic As New PictureBox
        pic.BackColor = Color.White
        pic.Size = Me.ImageListPhoto.ImageSize
        pic.SizeMode = PictureBoxSizeMode.CenterImage
        Dim bm As New System.Drawing.Bitmap(Me.ImageListPhoto.ImageSize.Width, Me.ImageListPhoto.ImageSize.Height)
        pic.Image = My.Resources.generic_picture
        pic.DrawToBitmap(bm, pic.ClientRectangle)
        Me.ImageListPhoto.Images.Add(bm)

        Dim LVItem As ImageGalleryItem
        For Each LVItem In Me.lvPhotoImage.Items
            LVItem.ImageIndex = 0
        Next

        Me.pb.Value = Me.pb.Maximum
        Me.lvPhotoImage.EndUpdate()
    End Sub

    Private Delegate Sub SetProgressbarValueCallback(ByVal value As Integer)
    ''' <summary>
    ''' The progress helpers test the status strip's InvokeRequired and marshal in the same way as
    ''' the list helpers.
    ''' </summary>
    Private Sub SetProgressbarValue(ByVal value As Integer)
        If Me.StatusStrip1.InvokeRequired Then
            Dim callBack As New SetProgressbarValueCallback(AddressOf SetProgressbarValue)
            Me.Invoke(callBack, New Object() {value})
        Else
            Me.pb.Value = value
        End If
    End Sub

    Private Delegate Sub SetProgressbarIncrementCallback()
    ''' <summary>
    ''' Adds one per processed item. Because the worker sets the maximum to the item count first,
    ''' the bar is full after the last item; with 3 items, the values go 1, 2, 3.
    ''' </summary>
    Private Sub SetProgressbarIncrement()
        If Me.StatusStrip1.InvokeRequired Then
            Dim callBack As New SetProgressbarIncrementCallback(AddressOf SetProgressbarIncrement)
            Me.Invoke(callBack)
        Else
            Me.pb.Value += 1
        End If
    End Sub

    Private Delegate Sub SetProgressbarMaximumCallback(ByVal value As Integer)
    Private Sub SetProgressbarMaximum(ByVal value As Integer)
        If Me.StatusStrip1.InvokeRequired Then
            Dim callBack As New SetProgressbarMaximumCallback(AddressOf SetProgressbarMaximum)
            Me.Invoke(callBack, New Object() {value})
        Else
            Me.pb.Maximum = value
        End If
    End Sub

    Private Delegate Sub SetImageSizeCallback(ByVal ItemIndex As Integer, ByVal Size As Size)
    ''' <summary>
    ''' Stores the source image's pixel size on the item. Selection changes and ItemByIndex later
    ''' read it for the size label.
    ''' </summary>
    Private Sub SetImageSize(ByVal ItemIndex As Integer, ByVal Size As Size)
        If Me.lvPhotoImage.InvokeRequired Then
            Dim callBack As New SetImageSizeCallback(AddressOf SetImageSize)
            Me.Invoke(callBack, New Object() {ItemIndex, Size})
        Else
            Dim ImageGalleryItemLvwItem As ImageGalleryItem = Me.lvPhotoImage.Items(ItemIndex)
            ImageGalleryItemLvwItem.ImageSize = Size
        End If
    End Sub

    ''' <summary>
    ''' Abort raises a ThreadAbortException inside the worker, and Join waits until the worker has
    ''' ended. Any error from either is ignored, so form shutdown continues.
    ''' </summary>
    Private Sub ImageGalleryPreview_Disposed(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' A worker waiting on the UI thread is alive too, and is stopped as well.
            If Me.m_threadThumbFill.IsAlive Then
                Me.m_threadThumbFill.Abort()
                Me.m_threadThumbFill.Join()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Control events"

    Private Sub btnUpdateList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateList.Click
        ImageFill()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' The new value is the opposite of the button's current state. The setter then writes
        ' Checked back, which keeps the button and the flag in step.
        ImagePreview = Not btnPreview.Checked
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            ' With no selection, SelectedItems(0) raises an exception, and the catch shows it in
            ' the error dialog.
            If Not IsNothing(Me.lvPhotoImage.SelectedItems(0)) Then
                Dim imageItem As ImageGalleryItem = Me.lvPhotoImage.SelectedItems(0)
                ' Opens the editor on the first selected file. The list's thumbnail is not
                ' refreshed here; btnUpdate does that.
                fenlaVio.Windows.Form.Image.Dialog.Edit(New FileInfo(imageItem.FullName), "")
            End If
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            ' All selected file names are listed in one confirmation. On Yes, each file is deleted
            ' from disk and its item is removed, and then the count label is refreshed.
            If Me.lvPhotoImage.SelectedItems.Count > 0 Then
                Dim strFiles As String = String.Empty
                Dim item As ImageGalleryItem
                For Each item In Me.SelectedItems
                    strFiles &= item.FileName & vbCrLf
                Next
                If fenlaVio.Windows.Form.MessageBox.Dialog.Show("Eliminare le seguenti immagini?" & vbCrLf & vbCrLf & strFiles, "Eliminazione...", MessageBoxButtons.YesNo, fenlaVio.Windows.Form.MessageBox.Dialog.Icon.Question) = DialogResult.Yes Then
                    For Each item In Me.SelectedItems
                        File.Delete(item.FullName)
                        item.Remove()
                    Next
                    Me.SetImageCount()
                End If
            End If
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRename.Click
        Try
            If Me.lvPhotoImage.SelectedItems.Count > 0 Then
                Dim imageItem As ImageGalleryItem = Me.lvPhotoImage.SelectedItems(0)
                Dim strNewName As String = InputBox("Inserire il nuovo nome:", "Rinomina file", imageItem.FileName)
                ' Cancel in InputBox returns an empty string, which leaves everything unchanged.
                ' File.Move runs before the item is updated, so a failed move, such as an existing
                ' target name, leaves the item as it was.
                If strNewName.Length > 0 Then
                    File.Move(imageItem.FullName, Path.Combine(imageItem.Directory, strNewName))
                    imageItem.FileName = strNewName
                    imageItem.FullName = Path.Combine(imageItem.Directory, imageItem.FileName)
                    If m_NumberOnItem Then
                        ' The part before the first colon is kept. For example, "3: a.jpg" renamed
                        ' to b.jpg becomes "3: b.jpg".
                        imageItem.Text = Split(imageItem.Text, ":", , )(0) & ": " & strNewName
                    Else
                        imageItem.Text = strNewName
                    End If
                End If
            End If
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            ' Reloads the first selected file at the current image list size and appends the
            ' result as a new image list entry, then points the item at it. The previous entry
            ' stays in the image list.
            If lvPhotoImage.SelectedItems.Count > 0 Then
                Dim imageItem As ImageGalleryItem = Me.lvPhotoImage.SelectedItems(0)
                Dim img As System.Drawing.Image = FromFile(imageItem.Index, imageItem.FullName)
                ' A file that cannot be loaded keeps its thumbnail.
                If IsNothing(img) Then Exit Sub
                AddImageListPhoto(img.GetThumbnailImage(Me.ImageListPhoto.ImageSize.Width, Me.ImageListPhoto.ImageSize.Height, Nothing, IntPtr.Zero))
                img.Dispose()
                SetlvPhotoImageIndex(imageItem.Index, Me.ImageListPhoto.Images.Count - 1)
            End If
        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' The file is drawn with Zoom into a white box the size of the list's images, so the aspect
    ''' ratio is kept and the margins stay white. For example, a 400x200 file in a 100x100 box is
    ''' drawn at 100x50, centered. Any failure, such as a missing, locked or non-image file, returns
    ''' Nothing.
    ''' </summary>
    Private Function FromFile(ByVal ItemIndex As Integer, ByVal FullName As String) As Bitmap
        Dim pic As New PictureBox
        pic.BackColor = Color.White
        pic.Size = Me.ImageListPhoto.ImageSize
        pic.SizeMode = PictureBoxSizeMode.Zoom

        Try
            Dim bm As New System.Drawing.Bitmap(Me.ImageListPhoto.ImageSize.Width, Me.ImageListPhoto.ImageSize.Height)
            ' Read access is enough, and opens a read-only file or one another program holds.
            Using fs As New FileStream(FullName, FileMode.Open, FileAccess.Read)
                ' An image from FromStream needs its stream open while it is drawn, so
                ' DrawToBitmap runs inside the Using block.
                pic.Image = System.Drawing.Image.FromStream(fs)
                pic.DrawToBitmap(bm, pic.ClientRectangle)
            End Using
            SetImageSize(ItemIndex, pic.Image.Size)
            ' Only the thumbnail is kept; the full-size image and the box are released.
            pic.Image.Dispose() : pic.Dispose()
            Return bm
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs on the worker thread. The item count is taken once at the start, and items are then
    ''' addressed by position. A failure on one item is swallowed, and the progress bar still
    ''' advances for that item.
    ''' </summary>
    Private Sub Thumb_Image_Fill()
        Try
            Dim ItemsCount As Int32 = Me.lvPhotoImage.Items.Count

            SetProgressbarValue(0)
            SetProgressbarMaximum(ItemsCount)

            Dim bm As Bitmap

            For ItemIndex As Integer = 0 To ItemsCount - 1
                Try

                    If Not Me.m_ImagePreview Then Exit For

                    Dim LVItem As ImageGalleryItem = GetlvPhotoImageItem(ItemIndex)

                    bm = FromFile(ItemIndex, LVItem.FullName)
                    If Not IsNothing(bm) Then
                        AddImageListPhoto(bm)
                        ' Not disposed: Mono's image list keeps the bitmap itself until it draws.
                        ' The thumbnail was just appended, so its index is the last one in the
                        ' image list.
                        SetlvPhotoImageIndex(ItemIndex, Me.ImageListPhoto.Images.Count - 1)
                    End If
                Catch ex As Exception
                End Try
                SetProgressbarIncrement()
            Next

            ' If preview was turned off during the run, the placeholders are restored here. The
            ' setter skipped the clear because this thread was still alive.
            If Not m_ImagePreview Then ClearListView()

        Catch ex As Exception
        End Try
    End Sub

    Public Enum MoveDirection
        UP = 0
        DOWN = 1
        FIRST = 2
        LAST = 3
    End Enum

    ''' <summary>
    ''' Moves an item by swapping contents, not positions. The selected item and the target exchange
    ''' text, file fields, size and image index, and then the target is selected. FIRST and LAST
    ''' therefore swap with the end item instead of shifting the others: with A, B, C, D and C
    ''' selected, FIRST gives C, B, A, D. Only the display changes; SaveOrder writes the order to
    ''' disk.
    ''' </summary>
    Public Sub MoveSelectedImage(ByVal direction As MoveDirection)
        If Me.lvPhotoImage.SelectedItems.Count > 0 Then

            Dim selectItem As ImageGalleryItem = Me.lvPhotoImage.SelectedItems(0)
            Dim itemIndex As Int16 = selectItem.Index + 1

            Select Case direction
                Case MoveDirection.FIRST
                    If selectItem.Index > 0 Then
                        Dim myTargetItem As ImageGalleryItem = Me.lvPhotoImage.Items(0)
                        Dim myTempItem As New ImageGalleryItem("temporaneo")
                        myTargetItem.CopyTo(0, myTempItem)
                        selectItem.CopyTo(0, myTargetItem)
                        myTempItem.CopyTo(itemIndex, selectItem)
                        myTargetItem.Selected = True
                    End If
                Case MoveDirection.LAST
                    If selectItem.Index < lvPhotoImage.Items.Count - 1 Then
                        Dim myTargetItem As ImageGalleryItem = Me.lvPhotoImage.Items(Me.lvPhotoImage.Items.Count - 1)
                        Dim myTempItem As New ImageGalleryItem("temporaneo")
                        myTargetItem.CopyTo(0, myTempItem)
                        selectItem.CopyTo(Me.lvPhotoImage.Items.Count - 1, myTargetItem)
                        myTempItem.CopyTo(itemIndex, selectItem)
                        myTargetItem.Selected = True
                    End If
                Case MoveDirection.UP
                    If selectItem.Index > 0 Then
                        Dim myTargetItem As ImageGalleryItem = Me.lvPhotoImage.Items(selectItem.Index - 1)
                        Dim myTempItem As New ImageGalleryItem("temporaneo")
                        myTargetItem.CopyTo(0, myTempItem)
                        selectItem.CopyTo(itemIndex - 1, myTargetItem)
                        myTempItem.CopyTo(itemIndex, selectItem)
                        myTargetItem.Selected = True
                    End If
                Case MoveDirection.DOWN
                    If selectItem.Index < lvPhotoImage.Items.Count - 1 Then
                        Dim myTargetItem As ImageGalleryItem = Me.lvPhotoImage.Items(selectItem.Index + 1)
                        Dim myTempItem As New ImageGalleryItem("temporaneo")
                        myTargetItem.CopyTo(0, myTempItem)
                        selectItem.CopyTo(itemIndex + 1, myTargetItem)
                        myTempItem.CopyTo(itemIndex, selectItem)
                        myTargetItem.Selected = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Renames every file with a three-digit prefix that counts down from the item count, so the
    ''' first item gets the highest number: with 12 items, item 0 gets "012_" and item 11 gets
    ''' "001_". With replaceNumber, the first four characters (an earlier "nnn_") are dropped first,
    ''' because Mid is 1-based and starts at the fifth character. For example, "012_a.jpg" becomes
    ''' "003_a.jpg".
    ''' </summary>
    Public Sub SaveOrder(Optional ByVal replaceNumber As Boolean = False)
        Dim lvitem As ImageGalleryItem
        For Each lvitem In Me.lvPhotoImage.Items
            Dim FileInfo As New FileInfo(lvitem.FullName)
            Dim nomeFile As String
            If replaceNumber Then
                nomeFile = Format(Me.lvPhotoImage.Items.Count - lvitem.Index, "000") & "_" & Mid(FileInfo.Name, 5, FileInfo.Name.Length - 4)
            Else
                nomeFile = Format(Me.lvPhotoImage.Items.Count - lvitem.Index, "000") & "_" & FileInfo.Name
            End If
            FileInfo.MoveTo(Path.Combine(FileInfo.Directory.FullName, nomeFile))
            ' The item follows its file, so later operations find it.
            lvitem.FileName = nomeFile
            ' MoveTo updates the FileInfo to the new path, so FullName already holds the renamed
            ' location.
            lvitem.FullName = FileInfo.FullName
        Next
    End Sub

    Public Sub ImageFill(Optional ByVal ImagePath As String = "")
        Try
            ' The list is rebuilt when the method is called with no path (a refresh of the current
            ' folder) or with a different path. Passing the current path skips the rebuild but
            ' still selects the first item, starts the worker when preview is on, and refreshes
            ' the labels.
            If ImagePath.Length = 0 OrElse ImagePath <> m_ImagePath Then
                If ImagePath.Length > 0 Then Me.ImagePath = ImagePath
                ' The worker indexes items by position, so it is stopped before the list is
                ' rebuilt, also while it waits on the UI thread.
                If Me.m_threadThumbFill.IsAlive Then
                    Me.m_threadThumbFill.Abort()
                    Me.m_threadThumbFill.Join()
                End If
                Dim oDirInfo As New System.IO.DirectoryInfo(m_ImagePath)
                Dim oFilesInfo As System.IO.FileInfo() = oDirInfo.GetFiles
                ' The list follows the files' date-time order, ascending or descending by
                ' m_FillDesc, until it is reordered.
                Array.Sort(oFilesInfo, _
                            New fenlaVio.IO.CompareFileInfoEntries(fenlaVio.IO.CompareFileInfoEntries.CompareByOptions.DateTime, Me.m_FillDesc))
                ' The maximum counts every file, including non-images, because the loop below
                ' advances the bar once per file.
                Me.pb.Maximum = oFilesInfo.Length
                Me.pb.Minimum = 0
                Me.pb.Value = 0
                Me.Cursor = Cursors.WaitCursor

                If oFilesInfo.Length > 0 Then
                    Dim aryImageInfoList As New ArrayList(oFilesInfo.Length)
                    aryImageInfoList.AddRange(oFilesInfo)

                    lvPhotoImage.Items.Clear()
                    ImageListPhoto.Images.Clear()
                    Dim pic As New PictureBox
                    pic.BackColor = Color.White
                    If Me.m_ImagePreview Then
                        pic.Size = Me.m_ThumbSize
                    Else
                        pic.Size = New Size(48, 48)
                    End If
                    pic.SizeMode = PictureBoxSizeMode.CenterImage
                    Dim bm As New System.Drawing.Bitmap(ImageListPhoto.ImageSize.Width, ImageListPhoto.ImageSize.Height)
                    pic.Image = My.Resources.generic_picture
                    pic.DrawToBitmap(bm, pic.ClientRectangle)
                    ' The placeholder is added first, so it is image 0, which each new item shows
                    ' until its thumbnail arrives.
                    Me.ImageListPhoto.Images.Add(bm)

                    For Each fileInfo As FileInfo In aryImageInfoList
                        Try
                            ' Extensions are compared in upper case, so ".jpg" and ".JPG" both
                            ' match, while ".jpeg" and ".tiff" do not.
                            Dim sExt As String = UCase(fileInfo.Extension)
                            If sExt = ".BMP" Or sExt = ".GIF" Or sExt = ".JPG" Or sExt = ".PNG" Or sExt = ".TIF" Then
                                Dim lviPhotoImage As ImageGalleryItem
                                If m_NumberOnItem Then
                                    ' The number is the item count before adding plus one. The
                                    ' prefixes therefore run 1, 2, 3 over image files only, and
                                    ' skipped files do not use numbers.
                                    lviPhotoImage = New ImageGalleryItem(Me.lvPhotoImage.Items.Count + 1 & ": " & fileInfo.Name)
                                Else
                                    lviPhotoImage = New ImageGalleryItem(fileInfo.Name)
                                End If
                                With lviPhotoImage
                                    .ImageIndex = 0
                                    .FullName = fileInfo.FullName
                                    .Directory = fileInfo.Directory.FullName
                                    .Extension = fileInfo.Extension
                                    .FileName = fileInfo.Name
                                End With

                                Me.lvPhotoImage.Items.Add(lviPhotoImage)
                            End If
                            Me.pb.Value += 1
                        Catch ex As Exception
                        End Try
                    Next
                Else
                    lvPhotoImage.Items.Clear()
                End If
            End If
            If lvPhotoImage.Items.Count > 0 Then
                lvPhotoImage.Items(0).Selected = True
            End If
            If Me.m_ImagePreview Then
                ' A new Thread object is needed for each run. When the list was rebuilt, the
                ' previous worker was already stopped above.
                Me.m_threadThumbFill = New Thread(New ThreadStart(AddressOf Thumb_Image_Fill))
                Me.m_threadThumbFill.Start()
            End If

            SetImageCount()

            ' The status strip tooltip shows the folder name and its full path.
            Dim sbToolTip As String = "Cartella: " & New DirectoryInfo(m_ImagePath).Name & vbCrLf & vbCrLf & "Percorso:" & vbCrLf & m_ImagePath
            ToolTip1.SetToolTip(Me.StatusStrip1, sbToolTip)
            lblImageSize.Text = "-"

        Catch ex As Exception
            fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            ' The cursor is reset in Finally, so it is restored even when reading the folder
            ' fails, for example when the folder is missing.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Public entry points reuse the button handlers, so they get the same confirmation, prompt and
    ''' error dialog.
    ''' </summary>
    Public Sub ImageDelete()
        btnDelete_Click(Me.btnDelete, EventArgs.Empty)
    End Sub

    Public Sub ImageRename()
        btnRename_Click(Me.btnRename, EventArgs.Empty)
    End Sub

    Public Sub ImageRemove()
        ' Removes the first selected item from the list only; its file stays on disk. With no
        ' selection, SelectedItems(0) raises an exception.
        ImageRemove(CType(Me.lvPhotoImage.SelectedItems(0), ImageGalleryItem))
    End Sub

    Public Sub ImageRemove(ByVal item As ImageGalleryItem)
        ' Takes the item out of the list view and refreshes the count label.
        item.Remove()
        SetImageCount()
    End Sub

    Private Sub SetImageCount()
        Me.lblCount.Text = Me.lvPhotoImage.Items.Count & " elementi"
    End Sub

    Private Sub lvPhotoImage_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvPhotoImage.MouseDown
        ' A single left click starts a drag with the Copy effect, carrying the list's
        ' selected-items collection as its data. DoDragDrop returns only when the drag ends.
        If e.Button = MouseButtons.Left And e.Clicks = 1 Then
            lvPhotoImage.DoDragDrop(lvPhotoImage.SelectedItems, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub lvPhotoImage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvPhotoImage.SelectedIndexChanged
        Try
            If Not IsNothing(Me.lvPhotoImage.SelectedItems(0)) Then
                Dim imageItem As ImageGalleryItem = Me.lvPhotoImage.SelectedItems(0)
                ' Shows the size only when FromFile has already measured the file; otherwise the
                ' label keeps its previous text. Listeners then receive the item's position and
                ' file.
                If Not imageItem.ImageSize.IsEmpty Then
                    lblImageSize.Text = "Dim.: " & imageItem.ImageSize.Width & "x" & imageItem.ImageSize.Height
                End If
                RaiseEvent SelectedThumbChanged(imageItem.Index, New FileInfo(imageItem.FullName))
            Else
                lblImageSize.Text = "-"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lvPhotoImage_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvPhotoImage.MouseDoubleClick
        Try
            If Not IsNothing(Me.lvPhotoImage.SelectedItems(0)) Then
                Dim imageItem As ImageGalleryItem = Me.lvPhotoImage.SelectedItems(0)
                ' Depending on EditImageOnMouseDoubleClick, a double-click either opens the editor
                ' or raises ThumbMouseDoubleClick for the host.
                If m_EditImageOnMouseDoubleClick Then
                    btnEdit_Click(Me.btnEdit, EventArgs.Empty)
                Else
                    RaiseEvent ThumbMouseDoubleClick(imageItem.Index, New FileInfo(imageItem.FullName))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lvPhotoImage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvPhotoImage.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the double-click handler with synthetic left-button arguments, so
            ' the keyboard follows the same option as the mouse.
            lvPhotoImage_MouseDoubleClick(sender, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        End If
    End Sub

End Class
End Namespace
