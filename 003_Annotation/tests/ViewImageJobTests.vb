Imports System.Text.RegularExpressions

''' <summary>
''' The View, Image and printing jobs, each from Form1's menus and toolbar.
''' </summary>
Public Class ViewImageJobTests
    Inherits MainWindowTest

    <Fact>
    Public Sub RotateTurnsImageAndAnnotationAndEachUndoKeepsThemTogether()
        ' The file is 40 by 30 pixels, as the size restored by the image undo shows; the two
        ' rectangles are dragged within it so that each has red edges to probe.
        Dim view As AnnoView = Open("picture.bmp")
        mainWin.MenuAORect.PerformClick()
        Drag(view, 5, 5, 15, 10)
        Drag(view, 25, 20, 35, 25)
        ' A quarter turn swaps the sides, so 40 by 30 becomes 30 by 40; the rectangles turn with
        ' the image and the document is marked dirty.
        mainWin.MenuIR90.PerformClick()
        Assert.Equal(New Integer() {30, 40}, New Integer() {view.BiDisp.ImageWidth, view.BiDisp.ImageHeight})
        Assert.True(view.GetDocument().isDirty)
        ' Undoing the annotation step leaves the image turned. One rectangle still shows red at
        ' its rotated place (20, 10), and neither probe in the unturned layout is red.
        mainWin.MenuEUAnnotation.PerformClick()
        Dim picture As Bitmap = Shown(view)
        Assert.Equal(red, picture.GetPixel(20, 10).ToArgb())
        Assert.NotEqual(red, picture.GetPixel(5, 7).ToArgb())
        Assert.NotEqual(red, picture.GetPixel(5, 30).ToArgb())
        ' The image undo restores 40 by 30 and carries the remaining rectangle back. Its left edge
        ' at x = 5 crosses y = 7 again, while the rotated spot loses its red, so annotations
        ' follow every image step both ways.
        mainWin.MenuEUImage.PerformClick()
        Assert.Equal(New Integer() {40, 30}, New Integer() {view.BiDisp.ImageWidth, view.BiDisp.ImageHeight})
        picture = Shown(view)
        Assert.Equal(red, picture.GetPixel(5, 7).ToArgb())
        Assert.NotEqual(red, picture.GetPixel(20, 10).ToArgb())
    End Sub

    ''' <summary>
    ''' A TIFF without resolution data must still flip and turn. After the turn the size is 40 by
    ''' 60, so the file is 60 wide and 40 high.
    ''' </summary>
    <Fact>
    Public Sub ImageWithoutResolutionFlipsAndTurns()
        Dim view As AnnoView = Open("no-resolution.tif")
        mainWin.MenuIFHoriz.PerformClick()
        Assert.Equal(black, Shown(view).GetPixel(45, 10).ToArgb())
        mainWin.MenuIR90.PerformClick()
        Assert.Equal(New Integer() {40, 60}, New Integer() {view.BiDisp.ImageWidth, view.BiDisp.ImageHeight})
    End Sub

    <Fact>
    Public Sub FlipAndInvertChangeTheImage()
        ' The first page is 64 pixels wide, as the maximized-menu test also asserts.
        Dim view As AnnoView = Open("two-pages.tif")
        Assert.Equal(black, Shown(view).GetPixel(10, 10).ToArgb())
        ' A horizontal mirror sends column x to 63 - x, so the black pixel at column 10 moves to
        ' column 53 and column 10 turns white.
        ClickButton(mainWin.ToolBar, mainWin.FlipHorButton)
        Dim picture As Bitmap = Shown(view)
        Assert.Equal(white, picture.GetPixel(10, 10).ToArgb())
        Assert.Equal(black, picture.GetPixel(53, 10).ToArgb())
        ' The vertical mirror moves that black pixel from row 10 to row 37.
        mainWin.MenuIFVert.PerformClick()
        Assert.Equal(black, Shown(view).GetPixel(53, 37).ToArgb())
        ' Inverting swaps black and white at both probes, yet the colour depth stays 1, so the
        ' image stays bilevel.
        mainWin.MenuIInvert.PerformClick()
        picture = Shown(view)
        Assert.Equal(white, picture.GetPixel(53, 37).ToArgb())
        Assert.Equal(black, picture.GetPixel(10, 10).ToArgb())
        Assert.Equal(1, view.BiDisp.ColorDepth)
    End Sub

    <Fact>
    Public Sub DisplayModesAreCheckedOneAtATime()
        ' At normal scale (100, 100) lies outside the 40 by 30 image, so it shows white
        ' background.
        Dim view As AnnoView = Open("picture.bmp")
        Assert.Equal(white, Shown(view).GetPixel(100, 100).ToArgb())
        mainWin.MenuVFittoWindow.PerformClick()
        ' Fit to Window stretches the image over the display, so the display centre lands on blue
        ' image content.
        Assert.Equal(blue, Shown(view).GetPixel(view.BiDisp.Width \ 2, view.BiDisp.Height \ 2).ToArgb())
        ' The centre button must leave exactly one of the five display-mode items checked, with
        ' only the matching toolbar button pushed.
        ClickButton(mainWin.ToolBar, mainWin.ShowCenterButton)
        Dim checkedItems As Integer = 0
        For Each item As MenuItem In New MenuItem() {mainWin.MenuVNormal, mainWin.MenuVFittoWindow, mainWin.MenuVFittoWidth, mainWin.MenuVScaleDPI, mainWin.MenuVCenter}
            If item.Checked Then checkedItems += 1
        Next
        Assert.Equal(1, checkedItems)
        Assert.True(mainWin.MenuVCenter.Checked And mainWin.ShowCenterButton.Pushed And Not mainWin.ShowWindowButton.Pushed)
        Assert.Equal(blue, Shown(view).GetPixel(view.BiDisp.Width \ 2, view.BiDisp.Height \ 2).ToArgb())
        ' Centring keeps the image at the display centre, so the former normal-scale spot (20, 15)
        ' is background.
        Assert.Equal(white, Shown(view).GetPixel(20, 15).ToArgb())
    End Sub

    <Fact>
    Public Sub ChecksAndUserModeFollowTheActiveView()
        Dim first As AnnoView = Open("picture.bmp")
        ' The display mode belongs to each view, while the Run user mode is shared: a second view
        ' opens in Normal but Run stays checked.
        mainWin.MenuVFittoWindow.PerformClick()
        mainWin.MenuAURun.PerformClick()
        Dim second As AnnoView = Open("picture.bmp")
        Assert.True(mainWin.MenuVNormal.Checked And mainWin.ShowNormalButton.Pushed And Not mainWin.MenuVFittoWindow.Checked)
        Assert.True(mainWin.MenuAURun.Checked)
        mainWin.MenuAORect.PerformClick()
        ' In Run mode a rectangle drag draws nothing, so the would-be left edge at x = 100 stays
        ' white.
        Drag(second, 100, 100, 160, 140)
        Assert.Equal(white, Shown(second).GetPixel(100, 120).ToArgb())
        ' Activating the first view brings its Fit to Window check back.
        first.Activate()
        Assert.True(mainWin.MenuVFittoWindow.Checked And Not mainWin.MenuVNormal.Checked)
    End Sub

    <Fact>
    Public Sub MaximizedViewsMenuCopyDoesEachItemsJobAndShowsItsChecks()
        Dim view As AnnoView = Open("two-pages.tif")
        ' When a child is maximized the form shows a merged menu. The test reads it through Form's
        ' non-public ActiveMenu property and clicks items at the same indexes as in the originals.
        view.WindowState = FormWindowState.Maximized
        Dim shownMenu As Menu = GetType(Form).GetProperty("ActiveMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mainWin)
        Dim imageMenu As MenuItem = shownMenu.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = mainWin.MenuImage.Text)
        imageMenu.MenuItems(mainWin.MenuIFlip.Index).MenuItems(mainWin.MenuIFHoriz.Index).PerformClick()
        Assert.Equal(64, view.BiDisp.ImageWidth)
        Assert.Equal(black, Shown(view).GetPixel(53, 10).ToArgb())
        ' The Visible test picks the shown View menu when more than one item carries that text.
        Dim viewMenu As MenuItem = shownMenu.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = mainWin.MenuViewImage.Text And m.Visible)
        viewMenu.MenuItems(mainWin.MenuVFittoWindow.Index).PerformClick()
        ' Calling the protected OnPopup raises the Popup event, as opening the menu does, before
        ' the check marks are read from the copy.
        GetType(MenuItem).GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(viewMenu, New Object() {EventArgs.Empty})
        Assert.True(viewMenu.MenuItems(mainWin.MenuVFittoWindow.Index).Checked)
        Assert.False(viewMenu.MenuItems(mainWin.MenuVNormal.Index).Checked)
    End Sub

    <Fact>
    Public Sub ZoomOutAndAViewModeReturnToTheFirstScale()
        Dim view As AnnoView = Open("picture.bmp")
        Dim first As Bitmap = Shown(view)
        ' Zooming in enlarges the image, so (40, 25), which lies outside the unzoomed image, turns
        ' blue.
        mainWin.MenuVZoomIn.PerformClick()
        Assert.Equal(blue, Shown(view).GetPixel(40, 25).ToArgb())
        Assert.NotEqual(blue, first.GetPixel(40, 25).ToArgb())
        ' Zooming out must restore the first rendering exactly, pixel for pixel, across the 61 by
        ' 41 corner.
        mainWin.MenuVZoomOut.PerformClick()
        Dim last As Bitmap = Shown(view)
        For x As Integer = 0 To 60
            For y As Integer = 0 To 40
                Assert.Equal(first.GetPixel(x, y), last.GetPixel(x, y))
            Next
        Next
        mainWin.MenuVZoomIn.PerformClick()
        ' Choosing a display mode after zooming also returns to the first scale.
        mainWin.MenuVNormal.PerformClick()
        Assert.NotEqual(blue, Shown(view).GetPixel(40, 25).ToArgb())
    End Sub

    <Fact>
    Public Sub ZoomModeTakesTheMouseFromTheAnnotations()
        Dim view As AnnoView = Open("picture.bmp")
        mainWin.MenuAORect.PerformClick()
        ' In zoom mode the drag zooms instead of drawing. The blue probe proves the zoom, and the
        ' rectangle's right edge at (160, 120) stays unpainted.
        mainWin.MenuVZoom.PerformClick()
        Assert.True(mainWin.MenuVZoom.Checked And mainWin.ZoomButton.Pushed)
        Drag(view, 100, 100, 160, 140)
        Assert.Equal(blue, Shown(view).GetPixel(40, 25).ToArgb())
        Assert.NotEqual(red, Shown(view).GetPixel(160, 120).ToArgb())
        ' Clicking Zoom again turns it off, so the same drag now draws the rectangle.
        mainWin.MenuVZoom.PerformClick()
        Drag(view, 100, 100, 160, 140)
        Assert.Equal(red, Shown(view).GetPixel(160, 120).ToArgb())
    End Sub

    <Fact>
    Public Sub MagnifyGlassAndRulersShowOnTheDisplay()
        Dim view As AnnoView = Open("picture.bmp")
        Dim plain As Bitmap = Shown(view)
        ' The rulers paint light yellow near the left edge, at (2, 305).
        mainWin.MenuVRulers.PerformClick()
        Assert.True(mainWin.MenuVRulers.Checked)
        Assert.Equal(Color.LightYellow.ToArgb(), Shown(view).GetPixel(2, 305).ToArgb())
        mainWin.MenuVRulers.PerformClick()
        ClickButton(mainWin.ToolBar, mainWin.MagnifyButton)
        Assert.True(mainWin.MenuVMagnify.Checked)
        ' With the glass on, the pixel under the pointer is unchanged, but blue appears at (2, 2),
        ' where the plain display is white.
        Mouse(view, "MouseMove", MouseButtons.None, 30, 30)
        Dim glass As Bitmap = Shown(view)
        Assert.Equal(plain.GetPixel(30, 30), glass.GetPixel(30, 30))
        Assert.Equal(blue, glass.GetPixel(2, 2).ToArgb())
        Assert.Equal(white, plain.GetPixel(2, 2).ToArgb())
    End Sub

    <Fact>
    Public Sub ToolbarsShowAndHideFromBothViewMenus()
        ' Before any document is open, the toolbar item of the other View menu hides the toolbar
        ' and unchecks both items. Opening a view must keep both menus in step.
        mainWin.MenuVToolBar1.PerformClick()
        Assert.False(mainWin.ToolBar.Visible)
        Assert.False(mainWin.MenuVToolBar.Checked Or mainWin.MenuVToolBar1.Checked)
        Open("picture.bmp")
        mainWin.MenuVAnnoToolBar.PerformClick()
        Assert.False(mainWin.AnnoToolBar.Visible)
        mainWin.MenuVToolBar.PerformClick()
        Assert.True(mainWin.ToolBar.Visible And mainWin.MenuVToolBar1.Checked)
        Assert.False(mainWin.MenuVAnnoToolBar1.Checked)
    End Sub

    <Fact>
    Public Sub PrintWritesOnePageToThePdfPrinter()
        Dim printouts As String = "/tmp/annotation-printouts"
        ' Files already in the folder are listed first, so only a new PDF counts.
        Dim before() As String = Directory.GetFiles(printouts, "*.pdf")
        Dim view As AnnoView = Open("picture.bmp")
        WhenShown("DialogForm", Sub(box) Return, DialogResult.OK)
        ClickButton(mainWin.ToolBar, mainWin.printButton)
        Dim printed() As String = Nothing
        ' The folder is polled up to 150 times, 200 ms apart, for about 30 seconds.
        For i As Integer = 1 To 150
            printed = Directory.GetFiles(printouts, "*.pdf").Except(before).ToArray()
            If printed.Length > 0 Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.Single(printed)
        ' The pause gives the printer time to finish writing the file before it is read.
        Threading.Thread.Sleep(500)
        ' Code page 28591 maps each byte to one character, so the regex can scan the raw PDF
        ' bytes.
        Dim pdf As String = System.Text.Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(printed(0)))
        ' The lookahead skips "/Type /Pages", the page-tree node, so only page objects are
        ' counted.
        Assert.Equal(1, Regex.Matches(pdf, "/Type\s*/Page(?!s)").Count)
    End Sub

    <Fact>
    Public Sub OnlineHelpHandsTheReadmeToTheDesktopOpener()
        Dim help As String = Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "README.md")
        Dim opener As String = Path.Combine(Path.GetTempPath(), "annotation-opener")
        Dim opened As String = Path.Combine(opener, "opened")
        ' File.Delete does not throw when the file is absent, so old results are cleared safely.
        Directory.CreateDirectory(opener)
        File.Delete(opened)
        ' The fake xdg-open writes its arguments to a temporary file and then moves it, so the
        ' test never reads a half-written result.
        File.WriteAllText(Path.Combine(opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & opened & ".new"" && mv """ & opened & ".new"" """ & opened & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(opener, "xdg-open")).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Dim caption As String = Nothing
        ' The handler is registered before the click, so any message box during the run is
        ' captured.
        WhenShown("MessageBox", Sub(box) caption = box.Text, DialogResult.OK)
        ' Putting the folder first in PATH makes the fake opener the one that is found.
        Environment.SetEnvironmentVariable("PATH", opener & Path.PathSeparator & searchPath)
        mainWin.MenuHelp.MenuItems(0).PerformClick()
        ' The test polls up to 100 times, 100 ms apart. echo adds a newline after the README path.
        For i As Integer = 1 To 100
            If File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(help & vbLf, File.ReadAllText(opened))
        Assert.Null(caption)
        ' With an empty PATH no opener can be found, so an "Annotation" message box appears
        ' instead; PATH is then restored.
        Environment.SetEnvironmentVariable("PATH", "")
        mainWin.MenuHelp.MenuItems(0).PerformClick()
        Environment.SetEnvironmentVariable("PATH", searchPath)
        Assert.Equal("Annotation", caption)
    End Sub

End Class
