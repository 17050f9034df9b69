''' <summary>
''' The file jobs of the main window, each through Form1 as a user's menu choice reaches it.
''' </summary>
Public Class FileJobTests
    Inherits MainWindowTest

    <Fact>
    Public Sub OpeningTwoPageTiffShowsPageOneOfTwo()
        Dim view As AnnoView = Open("two-pages.tif")
        Assert.Equal(2, view.m_nNumOfPages)
        Assert.Equal(0, view.m_nCurrentImage)
        ' The title is the path followed by " - pages:page", with a 1-based page: here 2:1 while
        ' m_nCurrentImage is 0.
        Assert.Equal(Path.Combine(dataDir, "two-pages.tif") & " - 2:1", view.Text)
        Assert.Equal(64, view.BiDisp.ImageWidth)
        Assert.True(mainWin.MenuViewImage.Visible)
    End Sub

    <Fact>
    Public Sub PageForwardShowsPageTwoAndStopsAtTheLast()
        Dim view As AnnoView = Open("two-pages.tif")
        mainWin.MenuVPageNext.PerformClick()
        Assert.Equal(1, view.m_nCurrentImage)
        ' Page two is 80 wide, against page one's 64.
        Assert.Equal(80, view.BiDisp.ImageWidth)
        Assert.EndsWith(" - 2:2", view.Text)
        mainWin.MenuVPageNext.PerformClick()
        ' Next on the last page leaves the index at 1.
        Assert.Equal(1, view.m_nCurrentImage)
        mainWin.MenuVPagePrev.PerformClick()
        Assert.Equal(64, view.BiDisp.ImageWidth)
    End Sub

    <Fact>
    Public Sub BitmapAndCalsFilesOpen()
        Dim bitmap As AnnoView = Open("picture.bmp")
        ' The tests use m_ImageType 2 for the bitmap and 3 for the CALS file. The same 2 is passed
        ' to SaveAs below to write a .bmp.
        Assert.Equal(2, bitmap.m_ImageType)
        Assert.Equal(40, bitmap.BiDisp.ImageWidth)
        Assert.Equal(24, bitmap.BiDisp.ColorDepth)
        Dim cals As AnnoView = Open("page.cal")
        Assert.Equal(3, cals.m_ImageType)
        Assert.Equal(48, cals.BiDisp.ImageHeight)
        Assert.Equal(1, cals.BiDisp.ColorDepth)
    End Sub

    <Fact>
    Public Sub DimensionsShowNameWidthHeightAndBitsPerPixel()
        Dim view As AnnoView = Open("picture.bmp")
        Dim shown() As String = Nothing
        WhenShown("FormInfo", Sub(box)
                                  Dim info As FormInfo = box
                                  shown = New String() {info.fileName.Text, info.Lwidth.Text, info.Lheight.Text, info.bit.Text}
                              End Sub, DialogResult.OK)
        mainWin.MenuVDimension.PerformClick()
        ' picture.bmp is 40 by 30 at 24 bits per pixel.
        Assert.Equal(New String() {Path.Combine(dataDir, "picture.bmp"), "40", "30", "24"}, shown)
    End Sub

    <Fact>
    Public Sub ClosingAChangedDocumentWithYesSavesItAndClosesTheView()
        Open("two-pages.tif")
        ' Flipping the image changes the document, so Close asks whether to save.
        mainWin.MenuIFHoriz.PerformClick()
        Dim fileName As String = Path.Combine(Path.GetTempPath(), "annotation-closed.tif")
        File.Delete(fileName)
        ' The first box is answered Yes and the file dialog then gets fileName; a further box is
        ' answered No.
        WhenShown("MessageBox", Sub(box)
                                    ChooseFile(fileName)
                                    WhenShown("MessageBox", Sub(question) Return, DialogResult.No)
                                End Sub, DialogResult.Yes)
        mainWin.MenuClose.PerformClick()
        Assert.True(File.Exists(fileName))
        Assert.Empty(mainWin.MdiChildren)
        Assert.False(mainWin.MenuImage.Enabled)
        ' The CALS choice writes a 1-bit page as CALS; a colour image it cannot take stays open.
        Dim calsName As String = Path.Combine(Path.GetTempPath(), "annotation-closed.cal")
        ' page.cal is 1-bit and is saved as CALS. picture.bmp is 24-bit and cannot be, so no file
        ' is written and its view stays open.
        For Each name As String In New String() {"page.cal", "picture.bmp"}
            File.Delete(calsName)
            Open(name)
            mainWin.MenuIFHoriz.PerformClick()
            WhenShown("MessageBox", Sub(box)
                                        ChooseFile(calsName, "CALS Files (*.cal)")
                                        WhenShown("MessageBox", Sub(question) Return, DialogResult.OK)
                                    End Sub, DialogResult.Yes)
            mainWin.MenuClose.PerformClick()
            Assert.Equal(name = "page.cal", File.Exists(calsName))
        Next
        Assert.Equal(1, mainWin.MdiChildren.Length)
        ' The view left open is the colour image, still marked as changed.
        Assert.True(CType(mainWin.MdiChildren(0), AnnoView).GetDocument().isDirty)
    End Sub

    <Fact>
    Public Sub UnknownOrBadFileIsRefusedAndItsViewClosed()
        Dim notes As String = Path.Combine(Path.GetTempPath(), "annotation-notes.txt")
        File.WriteAllText(notes, "not an image")
        Dim cals As String = Path.Combine(Path.GetTempPath(), "annotation-bad.cal")
        ' The CALS header's size field holds words instead of numbers, and the text is padded to
        ' 2100 characters.
        File.WriteAllText(cals, "rpelcnt: wide,high".PadRight(2100))
        For Each fileName As String In New String() {notes, cals}
            Dim caption As String = Nothing
            WhenShown("MessageBox", Sub(box) caption = box.Text, DialogResult.OK)
            mainWin.OpenFile(fileName)
            Assert.Equal("Annotation", caption)
            ' Each refused file shows a box captioned "Annotation", and no view is left behind.
            Assert.Empty(mainWin.MdiChildren)
        Next
        ' With no view open, the image view menu is hidden again.
        Assert.False(mainWin.MenuViewImage.Visible)
    End Sub

    <Fact>
    Public Sub SaveAsBitmapWritesAFileThatOpensAtTheSameSize()
        Dim view As AnnoView = Open("two-pages.tif")
        Dim fileName As String = Path.Combine(Path.GetTempPath(), "annotation-saved")
        File.Delete(fileName & ".bmp")
        ' Any box SaveAs shows is answered No.
        WhenShown("MessageBox", Sub(box) Return, DialogResult.No)
        ' Type 2 writes a bitmap and adds ".bmp" to the given name.
        view.SaveAs(fileName, 2)
        mainWin.OpenFile(fileName & ".bmp")
        Dim saved As AnnoView = mainWin.ActiveMdiChild
        Assert.Equal(2, saved.m_ImageType)
        Assert.Equal(64, saved.BiDisp.ImageWidth)
        ' The saved file reopens as a bitmap at page one's 64 by 48.
        Assert.Equal(48, saved.BiDisp.ImageHeight)
        ' A page that cannot be written says so.
        Dim caption As String = Nothing
        WhenShown("MessageBox", Sub(box) caption = box.Text, DialogResult.OK)
        ' The target path puts a file name under the .bmp file as if that file were a folder, so
        ' the save fails and reports it in a box captioned "Annotation".
        view.SaveAs(Path.Combine(fileName & ".bmp", "page"), 1)
        Assert.Equal("Annotation", caption)
    End Sub

End Class
