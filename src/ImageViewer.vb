''' <summary>
''' Lets the user pick a folder, gathers the paths of its JPG, BMP and GIF files, and shows three
''' thumbnails around a cursor position: previous, current and next. The browse handler builds the
''' path list and resets the position to 0. The previous and next handlers move the position by one
''' and then call SetImages, which refills all three picture boxes from the list. The open handler
''' passes the current path to the operating system. mImageList stays Nothing until a folder is
''' chosen, so the next and open handlers check for that first.
''' </summary>
Public Class ImageViewer

    Private mFolder As String
    Private mImageList As ArrayList
    ''' <summary>
    ''' Zero-based index into mImageList of the image in the large box; SetImages shows the entries
    ''' at index - 1 and index + 1 beside it.
    ''' </summary>
    Private mImagePosition As Integer
    ''' <summary>
    ''' These three fields hold a thumbnail only briefly, because SetImages clears each one after
    ''' giving it to its picture box.
    ''' </summary>
    Private mPreviousImage As System.Drawing.Image
    Private mCurrentImage As System.Drawing.Image
    Private mNextImage As System.Drawing.Image

    Private Sub ImageViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim folderBrowserDialogResult As DialogResult

        folderBrowserDialog1.Description = "Select the image directory."
        folderBrowserDialog1.ShowNewFolderButton = False

        folderBrowserDialogResult = folderBrowserDialog1.ShowDialog()

        If folderBrowserDialogResult = DialogResult.OK Then

            mFolder = folderBrowserDialog1.SelectedPath

            ' An empty selected path leaves the old list and position unchanged.
            If Not mFolder = String.Empty Then

                txtImageDirectory.Text = mFolder

                mImageList = New ArrayList

                Dim dirInfo As System.IO.DirectoryInfo
                dirInfo = New System.IO.DirectoryInfo(mFolder)

                For Each fileInfo As IO.FileInfo In dirInfo.GetFiles("*.*")
                    ' The extension is upper-cased, so "photo.jpg" and "PHOTO.JPG" both match,
                    ' while extensions such as ".jpeg" or ".png" are not added.
                    Select Case fileInfo.Extension.ToUpper
                        Case ".JPG"
                            mImageList.Add(fileInfo.FullName)
                        Case ".BMP"
                            mImageList.Add(fileInfo.FullName)
                        Case ".GIF"
                            mImageList.Add(fileInfo.FullName)
                    End Select
                Next

                ' Starting at 0 leaves the previous box empty; with five files, the current box
                ' shows index 0 and the next box shows index 1.
                mImagePosition = 0

                SetImages()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each box has its own range check. With three images at position 2, index 1 fills the
    ''' previous box, index 2 fills the current box, and the next box is cleared because 2 &lt; 2 is
    ''' false. An empty list clears all three boxes.
    ''' </summary>
    Private Sub SetImages()
        mPreviousImage = Nothing
        mNextImage = Nothing
        mCurrentImage = Nothing
        If mImagePosition > 0 Then
            Try
                ' Assign the callback method to the Image.GetThumbnailImageAbort Delegate method.
                ' This is to match the delegate's method signature.
                Dim callb As Image.GetThumbnailImageAbort = New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)

                ' Instantiate the Bitmap class.
                Dim previousImageBmp As Bitmap = New Bitmap(mImageList(mImagePosition - 1).ToString)

                ' Create the new image.
                mPreviousImage = previousImageBmp.GetThumbnailImage(160, 100, callb, IntPtr.Zero)

                picPreviousImage.Image = mPreviousImage

                ' The thumbnail is a separate image, so disposing the source Bitmap releases the
                ' file while the picture box keeps showing the thumbnail.
                previousImageBmp.Dispose()
                previousImageBmp = Nothing
                callb = Nothing
                mPreviousImage = Nothing
            Catch
            End Try
        Else
            picPreviousImage.Image = Nothing
        End If

        If mImagePosition < mImageList.Count Then
            Try
                ' Assign the callback method to the Image.GetThumbnailImageAbort Delegate method.
                ' This is to match the delegate's method signature.
                Dim callb As Image.GetThumbnailImageAbort = New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)

                ' Instantiate the Bitmap class.
                Dim currentImageBmp As Bitmap = New Bitmap(mImageList(mImagePosition).ToString)

                ' Create the new image.
                mCurrentImage = currentImageBmp.GetThumbnailImage(320, 200, callb, IntPtr.Zero)

                picCurrentImage.Image = mCurrentImage

                currentImageBmp.Dispose()
                currentImageBmp = Nothing
                mCurrentImage = Nothing
                callb = Nothing
            Catch
                ' If the current file cannot be loaded, the large box is blanked instead of
                ' keeping the previous picture.
                picCurrentImage.Image = Nothing
            End Try
        Else
            picCurrentImage.Image = Nothing
        End If

        ' Count - 1 keeps index + 1 inside the list.
        If mImagePosition < mImageList.Count - 1 Then
            Try
                ' Assign the callback method to the Image.GetThumbnailImageAbort Delegate method.
                ' This is to match the delegate's method signature.
                Dim callb As Image.GetThumbnailImageAbort = New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)

                ' Instantiate the Bitmap class.
                Dim nextImageBmp As Bitmap = New Bitmap(mImageList(mImagePosition + 1).ToString)

                ' Create the new image.
                mNextImage = nextImageBmp.GetThumbnailImage(160, 100, callb, IntPtr.Zero)

                picNextImage.Image = mNextImage

                nextImageBmp.Dispose()
                nextImageBmp = Nothing
                callb = Nothing
                mNextImage = Nothing
            Catch
                picNextImage.Image = Nothing
            End Try
        Else
            picNextImage.Image = Nothing
        End If

        ' Call upon the garbage collector to free up memory
        GC.Collect()
    End Sub

    ''' <summary>
    ''' This is the abort delegate that GetThumbnailImage requires, and it always returns False.
    ''' </summary>
    Public Function ThumbnailCallback() As Boolean
        ' You need this function, otherwise Visual Basic .NET will complain,
        ' of "Value of type 'Function ThumbnailCallback() As Boolean' cannot be converted to ..."
        Return False
    End Function

    Private Sub btnPreviousImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousImage.Click
        ' SetImages gives the previous box an image only when the position is above 0, so this
        ' check stops the position from going below 0.
        If mImagePosition >= 0 And Not picPreviousImage.Image Is Nothing Then
            mImagePosition -= 1
            SetImages()
        End If
    End Sub

    Private Sub btnNextImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextImage.Click
        If mImageList Is Nothing Then Return
        ' Count - 2 keeps the new position at or below the last index; with four images the
        ' position can move from 2 to 3 and then stops.
        If mImagePosition <= mImageList.Count - 2 Then
            mImagePosition += 1
            SetImages()
        End If
    End Sub

    Private Sub btnOpenImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenImage.Click
        ' With an empty folder the position equals Count, so this check returns early.
        If mImageList Is Nothing OrElse mImagePosition >= mImageList.Count Then Return
        ' Starting a process with a file path opens the file in the program associated with its
        ' extension.
        System.Diagnostics.Process.Start(mImageList(mImagePosition).ToString)
    End Sub
End Class
