''' <summary>
''' Drives the control as the example hosts it: a shown Form holding one ImageViewer, its buttons clicked by name.
''' The pictures are solid colours, so a thumbnail's colour tells which file it shows.
''' </summary>
Public Class ImageViewerTests
    Implements IDisposable

    Private ReadOnly mForm As New Form
    Private ReadOnly mViewer As New ImageViewer
    Private ReadOnly mFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        ' The form must be shown, since PerformClick does nothing unless the button can be
        ' selected, and that requires visible controls.
        Directory.CreateDirectory(mFolder)
        mForm.Controls.Add(mViewer)
        mForm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
        ' The recursive delete also removes the "empty" subfolder and the script that the tests
        ' create inside the folder.
        Directory.Delete(mFolder, True)
    End Sub

    ''' <summary>
    ''' Each picture is a 40×30 bitmap filled with one colour. JPEG and GIF encoding can shift that
    ''' colour slightly, which is why Shown allows a tolerance.
    ''' </summary>
    Private Sub SavePicture(ByVal name As String, ByVal colour As Color, ByVal format As Imaging.ImageFormat)
        Using bmp As New Bitmap(40, 30)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(colour)
            End Using
            bmp.Save(Path.Combine(mFolder, name), format)
        End Using
    End Sub

    ''' <summary>
    ''' Going by the assertions below, only a.jpg, b.BMP and c.gif are listed. The yellow .jpeg file
    ''' and the text file never appear, and the upper-case .BMP extension still counts.
    ''' </summary>
    Private Sub MakePictures()
        SavePicture("a.jpg", Color.Red, Imaging.ImageFormat.Jpeg)
        SavePicture("b.BMP", Color.Lime, Imaging.ImageFormat.Bmp)
        SavePicture("c.gif", Color.Blue, Imaging.ImageFormat.Gif)
        SavePicture("d.jpeg", Color.Yellow, Imaging.ImageFormat.Jpeg)
        File.WriteAllText(Path.Combine(mFolder, "notes.txt"), "not a picture")
    End Sub

    Private Function Find(ByVal name As String) As Control
        ' Find searches all nested child controls. Indexing (0) throws if no control has that
        ' name.
        Return mViewer.Controls.Find(name, True)(0)
    End Function

    Private Sub Click(ByVal name As String)
        CType(Find(name), Button).PerformClick()
    End Sub

    ''' <summary>Clicks Browse... and answers the folder dialog with OK or Cancel while it is open.</summary>
    Private Sub Browse(ByVal folder As String, ByVal answer As String)
        ' Reflection reads the viewer's non-public folderBrowserDialog1 property. Presetting
        ' SelectedPath decides which folder the dialog returns when OK is clicked.
        Dim dialogProperty = GetType(ImageViewer).GetProperty("folderBrowserDialog1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        CType(dialogProperty.GetValue(mViewer), FolderBrowserDialog).SelectedPath = folder
        ' The dialog is modal, so Click blocks until it closes. This Windows Forms timer keeps
        ' ticking on the UI thread while the dialog pumps messages. Every 200 ms it looks through
        ' Application.OpenForms for a button whose Text equals answer, stops itself and clicks
        ' that button.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       For Each button As Button In open.Controls.OfType(Of Button)()
                                           If button.Text = answer Then
                                               timer.Stop()
                                               button.PerformClick()
                                               Return
                                           End If
                                       Next
                                   Next
                               End Sub
        timer.Start()
        Click("btnBrowse")
        timer.Dispose()
    End Sub

    ''' <summary>The first letter of the colour a box shows (R, L, B or Y), or Nothing when it is empty.</summary>
    Private Function Shown(ByVal boxName As String) As String
        Dim image = CType(CType(Find(boxName), PictureBox).Image, Bitmap)
        If image Is Nothing Then Return Nothing
        Dim pixel = image.GetPixel(image.Width \ 2, image.Height \ 2)
        For Each colour In {Color.Red, Color.Lime, Color.Blue, Color.Yellow}
            ' A small sum of channel differences under 60 counts as a match. For example, a JPEG
            ' red pixel of (254, 0, 0) scores 1 against Red and yields "R", while Lime yields "L".
            If Math.Abs(CInt(pixel.R) - colour.R) + Math.Abs(CInt(pixel.G) - colour.G) + Math.Abs(CInt(pixel.B) - colour.B) < 60 Then Return colour.Name.Substring(0, 1)
        Next
        ' An unmatched colour returns its description rather than Nothing. Otherwise a Null
        ' assertion would wrongly pass.
        Return pixel.ToString()
    End Function

    <Fact>
    Public Sub Browse_ListsTheFoldersPicturesAndShowsTheFirst()
        MakePictures()
        Browse(mFolder, "OK")
        Assert.Equal(mFolder, Find("txtImageDirectory").Text)
        Assert.Null(Shown("picPreviousImage"))
        Dim seen = Shown("picCurrentImage")
        ' Removing the current letter from "RLB" leaves the two colours that may come next.
        Assert.Contains(Shown("picNextImage"), "RLB".Replace(seen, ""))
        Click("btnNextImage")
        seen &= Shown("picCurrentImage")
        Click("btnNextImage")
        seen &= Shown("picCurrentImage")
        ' The listing order is not fixed, so the letters are sorted before comparing. This checks
        ' that each of the three pictures was shown exactly once.
        Assert.Equal("BLR", String.Concat(seen.OrderBy(Function(c) c)))
        Assert.Null(Shown("picNextImage"))

        ' Cancelling the dialog must leave the previous folder in place.
        Browse(Path.GetTempPath(), "Cancel")
        Assert.Equal(mFolder, Find("txtImageDirectory").Text)

        Dim emptyFolder = Path.Combine(mFolder, "empty")
        Directory.CreateDirectory(emptyFolder)
        Browse(emptyFolder, "OK")
        Assert.Null(Shown("picPreviousImage"))
        Assert.Null(Shown("picCurrentImage"))
        Assert.Null(Shown("picNextImage"))
    End Sub

    <Fact>
    Public Sub NextArrow_StepsToTheNextPictureUntilTheLast()
        ' Stepping before any folder has been chosen must not throw, and the current box stays
        ' empty.
        Click("btnNextImage")
        Assert.Null(Shown("picCurrentImage"))

        MakePictures()
        Browse(mFolder, "OK")
        Dim first = Shown("picCurrentImage")
        Dim second = Shown("picNextImage")
        Click("btnNextImage")
        Assert.Equal(first, Shown("picPreviousImage"))
        Assert.Equal(second, Shown("picCurrentImage"))
        Click("btnNextImage")
        Dim last = Shown("picCurrentImage")
        Assert.Null(Shown("picNextImage"))
        ' At the last picture, Next leaves the current picture unchanged.
        Click("btnNextImage")
        Assert.Equal(last, Shown("picCurrentImage"))
    End Sub

    <Fact>
    Public Sub PreviousArrow_StepsBackUntilTheFirst()
        Click("btnPreviousImage")
        Assert.Null(Shown("picCurrentImage"))

        MakePictures()
        Browse(mFolder, "OK")
        Dim first = Shown("picCurrentImage")
        Click("btnPreviousImage")
        Assert.Equal(first, Shown("picCurrentImage"))
        Click("btnNextImage")
        Click("btnPreviousImage")
        Assert.Equal(first, Shown("picCurrentImage"))
        Assert.Null(Shown("picPreviousImage"))
    End Sub

    <Fact>
    Public Sub Open_StartsTheCurrentFile()
        ' Open must be harmless both with no folder chosen and with a folder that holds no
        ' pictures.
        Click("btnOpenImage")
        Browse(mFolder, "OK")
        Click("btnOpenImage")

        ' Mono's Process.Start runs an executable file directly, so a script stands in for the picture.
        Dim marker = Path.Combine(mFolder, "opened")
        Dim script = Path.Combine(mFolder, "x.JPG")
        ' The script writes its own $0 into the marker file. That records the path it was started
        ' with.
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$0"" > '" & marker & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & script).WaitForExit()
        ' Browsing again makes the list pick up the newly written x.JPG.
        Browse(mFolder, "OK")
        Click("btnOpenImage")
        Dim waited = Stopwatch.StartNew()
        ' The started process runs asynchronously, so the test polls for up to 10 seconds until
        ' the marker has content.
        Do Until File.Exists(marker) AndAlso File.ReadAllText(marker).Trim() <> "" OrElse waited.Elapsed.TotalSeconds > 10
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal(script, File.ReadAllText(marker).Trim())
    End Sub

End Class
