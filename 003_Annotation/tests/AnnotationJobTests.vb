''' <summary>
''' The Annotation menu's jobs, each from Form1's menu and the mouse and keys on a view's display.
''' </summary>
Public Class AnnotationJobTests
    Inherits MainWindowTest

    ''' <summary>
    ''' Draws a rectangle whose edges lie at x 100 and 160 and at y 100 and 140. Later tests probe
    ''' exactly those edges, for example (100,120) on the left side.
    ''' </summary>
    Private Function DrawRectangle(ByVal view As AnnoView) As AnnoView
        mainWin.MenuAORect.PerformClick()
        Drag(view, 100, 100, 160, 140)
        Return view
    End Function

    <Fact>
    Public Sub RectangleDrawnWithTheMouseShowsInTheChosenColour()
        Dim view As AnnoView = Open("picture.bmp")
        mainWin.MenuALBlue.PerformClick()
        DrawRectangle(view)
        Assert.True(mainWin.MenuAORect.Checked)
        Dim picture As Bitmap = Shown(view)
        ' Row 120 crosses the left edge at x 100 and the right edge at x 160, while x 130 lies
        ' inside the rectangle. Blue, blue, white means an outline in the chosen colour, not a
        ' filled shape.
        Assert.Equal(blue, picture.GetPixel(100, 120).ToArgb())
        Assert.Equal(blue, picture.GetPixel(160, 120).ToArgb())
        Assert.Equal(white, picture.GetPixel(130, 120).ToArgb())
        Assert.True(mainWin.MenuALBlue.Checked)
        ' The colour choice must show in both places: the menu check and the pushed toolbar
        ' button.
        Assert.True(mainWin.ABlueButton.Pushed)
    End Sub

    <Fact>
    Public Sub RunModeClickAndDoubleClickRaiseTheEngineEvents()
        Dim view As AnnoView = DrawRectangle(Open("picture.bmp"))
        mainWin.MenuAURun.PerformClick()
        Assert.True(mainWin.MenuAURun.Checked)
        Dim captions As New List(Of String)
        ' The message box is modal and blocks inside the mouse call, so the answering timer is
        ' armed before the press.
        WhenShown("MessageBox", Sub(box) captions.Add(box.Text), DialogResult.OK)
        Mouse(view, "MouseDown", MouseButtons.Left, 130, 100)
        ' A press at (130,100) lands on the rectangle's top edge. The engine then reports the hit
        ' object and its area: x 100, y 100, width 160−100=60, height 140−100=40.
        Assert.Equal(6, view.RalnoLix.GetEventObjType())
        Dim x, y, width, height As Integer
        view.RalnoLix.GetEventObjArea(x, y, width, height)
        Assert.Equal(New Integer() {100, 100, 60, 40}, New Integer() {x, y, width, height})
        WhenShown("MessageBox", Sub(box) captions.Add(box.Text), DialogResult.OK)
        Mouse(view, "DoubleClick", MouseButtons.Left, 130, 100)
        ' The press and the double click each showed one box captioned "Annotation Sample".
        Assert.Equal(New String() {"Annotation Sample", "Annotation Sample"}, captions.ToArray())
        mainWin.MenuAUDesign.PerformClick()
        Mouse(view, "MouseDown", MouseButtons.Left, 130, 100)
        ' In design mode the same press raises no engine event, so no third box appears.
        Assert.Equal(2, captions.Count)
    End Sub

    <Fact>
    Public Sub TypedCharactersReachTheTextObject()
        Dim view As AnnoView = Open("picture.bmp")
        mainWin.MenuAOText.PerformClick()
        Click(view, 100, 100)
        ' The non-white pixels counted before typing are the empty text object's baseline.
        Dim box As New Rectangle(100, 100, 120, 40)
        Dim frame As Integer = CountOf(Shown(view), Nothing, box)
        Type(view, "WWW")
        Dim written As Integer = CountOf(Shown(view), Nothing, box)
        Assert.True(written > frame)
        Type(view, ChrW(8))
        ' ChrW(8) is Backspace, which erases one of the three W's. The count must therefore fall
        ' strictly between the baseline and the three-letter count: some text remains, but less
        ' than before.
        Assert.InRange(CountOf(Shown(view), Nothing, box), frame + 1, written - 1)
    End Sub

    <Fact>
    Public Sub RotatingTheSelectedObjectTurnsItAboutItsCentre()
        Dim view As AnnoView = Open("picture.bmp")
        mainWin.MenuAORect.PerformClick()
        ' This rectangle spans x 100..160 and y 100..120, with its centre at (130,110). A quarter
        ' turn about that centre gives x 120..140 and y 80..140.
        Drag(view, 100, 100, 160, 120)
        mainWin.MenuAR90.PerformClick()
        Dim picture As Bitmap = Shown(view)
        ' (120,85) lies on the turned rectangle's new left edge. (105,100) lay on the old top edge
        ' and is now outside the shape.
        Assert.Equal(red, picture.GetPixel(120, 85).ToArgb())
        Assert.Equal(white, picture.GetPixel(105, 100).ToArgb())
    End Sub

    <Fact>
    Public Sub LineWidthAndLineTypeChangeTheLine()
        Dim view As AnnoView = Open("picture.bmp")
        WhenShown("FormLineWidth", Sub(box)
                                       Dim dlg As FormLineWidth = box
                                       ' The next assert checks that list index 6 gives a line
                                       ' width of 7.
                                       dlg.listBox.SelectedIndex = 6
                                       dlg.buttonOK.PerformClick()
                                   End Sub, DialogResult.None)
        mainWin.MenuALineWidth.PerformClick()
        Assert.Equal(7, view.RalnoLix.AnnoUIGetLineWidth())
        mainWin.MenuALDoubleFilledArrow.PerformClick()
        Assert.True(mainWin.MenuALDoubleFilledArrow.Checked)
        mainWin.MenuAOLine.PerformClick()
        Drag(view, 100, 150, 300, 150)
        Dim picture As Bitmap = Shown(view)
        ' The line runs along y 150 from x 100 to x 300. A width-7 line reaches 3 pixels either
        ' side of its centre, so y 147 is red only if the width took effect.
        Assert.Equal(red, picture.GetPixel(200, 147).ToArgb())
        ' The band at x 90..130 holds the start of the line, and with a double arrow, its head.
        ' The band at x 180..220 holds only the shaft, so the start band must have more red.
        Assert.True(CountOf(picture, red, New Rectangle(90, 120, 40, 60)) > CountOf(picture, red, New Rectangle(180, 120, 40, 60)))
    End Sub

    <Fact>
    Public Sub TextAlignmentMovesTheTextInItsBox()
        Dim view As AnnoView = Open("picture.bmp")
        mainWin.MenuAOText.PerformClick()
        Click(view, 100, 100)
        Type(view, "W")
        mainWin.MenuATLeft.PerformClick()
        ' Left alignment puts the letter in the first 30 pixels of the 120-by-40 text box.
        Assert.True(CountOf(Shown(view), Nothing, New Rectangle(100, 100, 30, 40)) > 0)
        mainWin.MenuATRight.PerformClick()
        mainWin.MenuATBottom.PerformClick()
        Dim picture As Bitmap = Shown(view)
        ' After right and bottom alignment, the top-left corner is empty and the letter sits in
        ' the box's lower-right corner, at x 190..220 and y 120..140.
        Assert.Equal(0, CountOf(picture, Nothing, New Rectangle(100, 100, 30, 40)))
        Assert.True(CountOf(picture, Nothing, New Rectangle(190, 120, 30, 20)) > 0)
    End Sub

    <Fact>
    Public Sub FontAndColourDialogsChangeTheSelectedObject()
        Dim view As AnnoView = Open("picture.bmp")
        mainWin.MenuAONote.PerformClick()
        Click(view, 100, 100)
        Type(view, "WW")
        Dim box As New Rectangle(100, 100, 120, 40)
        ' This count of black text pixels before the font change is the baseline; a bold 18-point
        ' font must draw more.
        Dim small As Integer = CountOf(Shown(view), black, box)
        ' CommonDialogOf reaches the FontDialog behind the shown dialog form, so the font is set
        ' as a user would pick it.
        WhenShown("DialogForm", Sub(dlg) CType(CommonDialogOf(dlg), FontDialog).Font = New Font("Arial", 18, FontStyle.Bold), DialogResult.OK)
        mainWin.MenuAFont.PerformClick()
        Assert.True(CountOf(Shown(view), black, box) > small)
        WhenShown("DialogForm", Sub(dlg) CType(CommonDialogOf(dlg), ColorDialog).Color = Color.Lime, DialogResult.OK)
        mainWin.MenuAChangeNoteTextColor.PerformClick()
        ' Once the note text is lime, no black pixels remain in the box.
        Assert.Equal(0, CountOf(Shown(view), black, box))
        WhenShown("DialogForm", Sub(dlg) CType(CommonDialogOf(dlg), ColorDialog).Color = Color.FromArgb(10, 20, 30), DialogResult.OK)
        mainWin.MenuACCustomize.PerformClick()
        ' The custom colour (10,20,30) appears at (105,135), inside the note's area. The preset
        ' Red is then no longer checked.
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), Shown(view).GetPixel(105, 135).ToArgb())
        Assert.False(mainWin.MenuALRed.Checked)
    End Sub

    <Fact>
    Public Sub CopyPasteAndCutGoThroughTheClipboard()
        Dim view As AnnoView = DrawRectangle(Open("picture.bmp"))
        mainWin.MenuAECopy.PerformClick()
        mainWin.MenuAEPaste.PerformClick()
        ' (110,130) is inside the original outline and was white, so red there can only come from
        ' the pasted copy.
        Assert.Equal(red, Shown(view).GetPixel(110, 130).ToArgb())
        mainWin.MenuAECut.PerformClick()
        Dim picture As Bitmap = Shown(view)
        Assert.Equal(white, picture.GetPixel(110, 130).ToArgb())
        ' Cut removes the pasted copy and leaves the original, whose left edge still passes
        ' through (100,120).
        Assert.Equal(red, picture.GetPixel(100, 120).ToArgb())
        Dim other As AnnoView = Open("page.cal")
        mainWin.MenuAEPaste.PerformClick()
        ' Pasting into the second view shows that the clipboard content outlives the view it came
        ' from.
        Assert.Equal(red, Shown(other).GetPixel(120, 130).ToArgb())
    End Sub

    <Fact>
    Public Sub UndoTakesBackAsManyChangesAsTheUndoLevel()
        Dim view As AnnoView = DrawRectangle(Open("picture.bmp"))
        mainWin.MenuEUAnnotation.PerformClick()
        ' With the default undo level, undo removes the rectangle and its left edge turns white.
        Assert.Equal(white, Shown(view).GetPixel(100, 120).ToArgb())
        WhenShown("Form", Sub(box)
                              ' The undo-level dialog is answered with 0 through its first text
                              ' box and accept button.
                              box.Controls.OfType(Of TextBox)().First().Text = "0"
                              CType(box.AcceptButton, Button).PerformClick()
                          End Sub, DialogResult.None)
        mainWin.MenuEUSet.PerformClick()
        Assert.Equal(0, mainWin.UndoLevel)
        DrawRectangle(view)
        mainWin.MenuEUAnnotation.PerformClick()
        ' With level 0, undo takes nothing back, so the new rectangle stays red.
        Assert.Equal(red, Shown(view).GetPixel(100, 120).ToArgb())
        mainWin.MenuIR90.PerformClick()
        mainWin.MenuEUImage.PerformClick()
        ' picture.bmp is 40 by 30. A width of 30 after the quarter turn and image undo shows that
        ' the turn was kept: level 0 holds for image undo as well.
        Assert.Equal(30, view.BiDisp.ImageWidth)
    End Sub

    <Fact>
    Public Sub LayerDialogChoosesTheActiveAndTheViewableLayer()
        Dim view As AnnoView = DrawRectangle(Open("picture.bmp"))
        WhenShown("FormLayer", Sub(box)
                                   Dim dlg As FormLayer = box
                                   ' The dialog opens with "ALL LAYERS" as the viewable choice.
                                   Assert.Equal("ALL LAYERS", dlg.Viewable.Text)
                                   dlg.Active.Text = "2"
                                   dlg.Viewable.Text = "2"
                                   dlg.buttonOK.PerformClick()
                               End Sub, DialogResult.None)
        mainWin.MenuALayer.PerformClick()
        Assert.Equal(2, view.RalnoLix.GetCurrentLayer())
        ' With only layer 2 viewable, the rectangle drawn before the change is hidden.
        Assert.Equal(white, Shown(view).GetPixel(100, 120).ToArgb())
        mainWin.MenuAOEllipse.PerformClick()
        Drag(view, 200, 100, 260, 140)
        ' The ellipse drawn after the change goes onto layer 2, so it shows.
        Assert.Equal(red, Shown(view).GetPixel(200, 120).ToArgb())
    End Sub

    <Fact>
    Public Sub AnnotationSavedToAFileLoadsIntoAnotherView()
        Dim fileName As String = Path.Combine(Path.GetTempPath(), "annotation-saved.ann")
        ' Any file left from an earlier run is deleted, so File.Exists proves this save wrote it.
        File.Delete(fileName)
        DrawRectangle(Open("picture.bmp"))
        ChooseFile(fileName)
        mainWin.MenuASave.PerformClick()
        Assert.True(File.Exists(fileName))
        Dim selectedName As String = Path.Combine(Path.GetTempPath(), "annotation-selected.ann")
        File.Delete(selectedName)
        mainWin.MenuAOEllipse.PerformClick()
        Drag(mainWin.ActiveMdiChild, 200, 100, 260, 140)
        ChooseFile(selectedName)
        ' Save Selected writes only the selected object, which is the ellipse just drawn.
        mainWin.MenuASaveSel.PerformClick()
        Dim other As AnnoView = Open("page.cal")
        ChooseFile(fileName)
        mainWin.MenuALoad.PerformClick()
        Assert.Equal(red, Shown(other).GetPixel(100, 120).ToArgb())
        ' The full save loaded into another view brings back the rectangle at x 100 but not the
        ' ellipse at x 200.
        Assert.Equal(white, Shown(other).GetPixel(200, 120).ToArgb())
        Dim third As AnnoView = Open("picture.bmp")
        ChooseFile(selectedName)
        mainWin.MenuALoad.PerformClick()
        Dim picture As Bitmap = Shown(third)
        Assert.Equal(white, picture.GetPixel(100, 120).ToArgb())
        ' The selection file brings back only the ellipse.
        Assert.Equal(red, picture.GetPixel(200, 120).ToArgb())
    End Sub

    <Fact>
    Public Sub SelectToolMovesTheObjectDraggedAndDeselectDropsIt()
        Dim view As AnnoView = DrawRectangle(Open("picture.bmp"))
        mainWin.MenuAOSelect.PerformClick()
        Assert.True(mainWin.MenuAOSelect.Checked)
        ' The drag grabs the rectangle's left edge at (100,120) and moves it by (+20,+30). The
        ' left edge then runs along x 120 over y 130..170, which holds (120,150).
        Drag(view, 100, 120, 120, 150)
        Dim picture As Bitmap = Shown(view)
        Assert.Equal(red, picture.GetPixel(120, 150).ToArgb())
        Assert.Equal(white, picture.GetPixel(100, 120).ToArgb())
        ' The area x 110..190, y 125..185 surrounds the moved object. Non-white pixels there
        ' include any selection marks.
        Dim framed As Integer = CountOf(picture, Nothing, New Rectangle(110, 125, 80, 60))
        mainWin.MenuAODeselect.PerformClick()
        ' Deselecting removes those marks, so fewer non-white pixels remain.
        Assert.True(CountOf(Shown(view), Nothing, New Rectangle(110, 125, 80, 60)) < framed)
    End Sub

    <Fact>
    Public Sub MetafileObjectIsPlacedWhereDrawn()
        Dim view As AnnoView = Open("picture.bmp")
        ' The file dialog is answered ahead, because choosing the metafile tool asks for a file.
        ChooseFile(Path.Combine(dataDir, "shape.emf"))
        mainWin.MenuAOMetaFile.PerformClick()
        Assert.True(mainWin.MenuAOMetaFile.Checked)
        Drag(view, 100, 100, 200, 200)
        ' (100,150) is the left edge of the 100-by-100 drag at mid-height. Red there shows the
        ' metafile was placed where the drag began.
        Assert.Equal(red, Shown(view).GetPixel(100, 150).ToArgb())
    End Sub

    <Fact>
    Public Sub AnnotationToolbarButtonsDoWhatTheirMenuItemsDo()
        Dim view As AnnoView = Open("picture.bmp")
        ' ClickButton raises the toolbar's ButtonClick the way a real click would.
        ClickButton(mainWin.AnnoToolBar, mainWin.AGreenButton)
        ClickButton(mainWin.AnnoToolBar, mainWin.AEllipseButton)
        Assert.True(mainWin.MenuAOEllipse.Checked)
        Assert.True(mainWin.AEllipseButton.Pushed)
        Assert.True(mainWin.MenuALGreen.Checked)
        Drag(view, 100, 100, 160, 140)
        ' Green is Color.FromArgb(0,128,0), the shade the green button gives the ellipse's left
        ' edge.
        Assert.Equal(Color.FromArgb(0, 128, 0).ToArgb(), Shown(view).GetPixel(100, 120).ToArgb())
    End Sub

    <Fact>
    Public Sub StampShowsTheImageChosen()
        Dim view As AnnoView = Open("picture.bmp")
        ChooseFile(Path.Combine(dataDir, "two-pages.tif"))
        mainWin.MenuAOStamp.PerformClick()
        Assert.True(mainWin.MenuAOStamp.Checked)
        ' The drag is 64 by 48, the size of the first page of two-pages.tif.
        Drag(view, 100, 100, 164, 148)
        Dim picture As Bitmap = Shown(view)
        Assert.Equal(black, picture.GetPixel(110, 110).ToArgb())
        ' A black pixel at (110,110) next to a white one at (120,110) shows the image's content
        ' rather than a plain outline.
        Assert.Equal(white, picture.GetPixel(120, 110).ToArgb())
    End Sub

    <Fact>
    Public Sub AnnotationSavedIntoATiffComesBackWithIt()
        Dim fileName As String = Path.Combine(Path.GetTempPath(), "annotation-pages.tif")
        ' A temp copy is used so that saving into the TIFF leaves the shared data file untouched.
        File.Copy(Path.Combine(dataDir, "two-pages.tif"), fileName, True)
        mainWin.OpenFile(fileName)
        Dim view As AnnoView = DrawRectangle(mainWin.ActiveMdiChild)
        Dim asked As String = Nothing
        WhenShown("MessageBox", Sub(box) asked = box.Text, DialogResult.Yes)
        view.Close()
        ' Closing a view with annotations asks in a box captioned "Annotation"; answering Yes
        ' saves them into the TIFF.
        Assert.Equal("Annotation", asked)
        mainWin.OpenFile(fileName)
        Assert.Equal(red, Shown(mainWin.ActiveMdiChild).GetPixel(100, 120).ToArgb())
        mainWin.MenuVPageNext.PerformClick()
        ' The saved rectangle comes back on page one only; page two stays white.
        Assert.Equal(white, Shown(mainWin.ActiveMdiChild).GetPixel(100, 120).ToArgb())
    End Sub

    <Fact>
    Public Sub BurningInDrawsTheObjectsIntoTheImage()
        Dim view As AnnoView = Open("two-pages.tif")
        mainWin.MenuAORect.PerformClick()
        Drag(view, 10, 10, 50, 40)
        mainWin.MenuABurn.PerformClick()
        Assert.True(view.GetDocument().isDirty)
        ' Burning marks the document changed and leaves a 24-bit image with the rectangle's left
        ' edge at (10,25).
        Assert.Equal(24, view.BiDisp.ColorDepth)
        Assert.Equal(red, Shown(view).GetPixel(10, 25).ToArgb())
        mainWin.MenuAURun.PerformClick()
        Mouse(view, "MouseDown", MouseButtons.Left, 10, 25)
        ' The same spot no longer reports an object: −1 here, against the 6 a live rectangle gave
        ' earlier.
        Assert.Equal(-1, view.RalnoLix.GetEventObjType())
    End Sub

    <Fact>
    Public Sub CustomPopUpMenuShowsOnARightClickAndReportsTheItemChosen()
        Dim view As AnnoView = DrawRectangle(Open("picture.bmp"))
        ' The first showing fills Approve and 7, then presses Add Next. The inner handler is armed
        ' before that press, so it catches the next showing and finishes with Hold, 3 and OK.
        WhenShown("FormAddCustomMenu", Sub(box)
                                           Dim dlg As FormAddCustomMenu = box
                                           dlg.textName.Text = "Approve"
                                           ' The number is set through Text because
                                           ' buttonAdd_Click reads the value from the box's text.
                                           dlg.numReturnValue.Text = "7"
                                           WhenShown("FormAddCustomMenu", Sub(again)
                                                                              dlg.textName.Text = "Hold"
                                                                              dlg.numReturnValue.Text = "3"
                                                                              dlg.buttonOK.PerformClick()
                                                                          End Sub, DialogResult.None)
                                           dlg.buttonNext.PerformClick()
                                       End Sub, DialogResult.None)
        ' The test uses the Annotation menu's item 16 as the custom-menu submenu: child 0 creates,
        ' child 1 modifies and child 2 deletes.
        Dim customMenu As MenuItem = mainWin.MenuAnnotation.MenuItems(16)
        customMenu.MenuItems(0).PerformClick()
        Assert.Equal(2, view.RalnoLix.AnnoGetMenuItemsCount(view.m_iCustomMenu))
        ' The item at index 1 is Hold, whose return value is 3.
        Assert.Equal(3, view.RalnoLix.AnnoGetMenuItemReturnValue(view.m_iCustomMenu, 1))
        Dim caption As String = Nothing
        Dim items As New List(Of String)
        ' The pop-up menu runs its own loop inside the right-button MouseDown, so the test cannot
        ' act in between. A one-shot timer fires after 300 ms on a pool thread and uses
        ' BeginInvoke to run on the UI thread while that loop is active.
        Dim chooser As New Threading.Timer(Sub(state)
                                               view.BeginInvoke(New MethodInvoker(Sub()
                                                                                      ' The open pop-up is reached through non-public
                                                                                      ' members; if none is found, the lambda returns and
                                                                                      ' the asserts below fail.
                                                                                      Dim tracker As Object = GetType(Control).GetProperty("ActiveTracker", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(view)
                                                                                      If tracker Is Nothing Then Exit Sub
                                                                                      Dim popup As ContextMenu = tracker.GetType().GetField("TopMenu").GetValue(tracker)
                                                                                      For Each item As MenuItem In popup.MenuItems
                                                                                          items.Add(item.Text)
                                                                                      Next
                                                                                      WhenShown("MessageBox", Sub(box) caption = box.Text, DialogResult.OK)
                                                                                      ' Choosing the first item shows a box captioned
                                                                                      ' "Annotation Sample". Hiding the pop-up afterwards
                                                                                      ' ends its loop so that MouseDown returns.
                                                                                      popup.MenuItems(0).PerformClick()
                                                                                      GetType(ContextMenu).GetMethod("Hide", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).Invoke(popup, Nothing)
                                                                                  End Sub))
                                           End Sub, Nothing, 300, Threading.Timeout.Infinite)
        Mouse(view, "MouseDown", MouseButtons.Right, 130, 100)
        chooser.Dispose()
        Assert.Equal(New String() {"Approve", "Hold"}, items.ToArray())
        Assert.Equal("Annotation Sample", caption)
        WhenShown("FormModifyCustomMenu", Sub(box)
                                              Dim dlg As FormModifyCustomMenu = box
                                              ' The modify dialog opens on the first item,
                                              ' Approve.
                                              Assert.Equal("Approve", dlg.textName.Text)
                                              dlg.textName.Text = "Reject"
                                              dlg.checkDisabled.Checked = True
                                              dlg.buttonOK.PerformClick()
                                          End Sub, DialogResult.None)
        customMenu.MenuItems(1).PerformClick()
        Assert.Equal("Reject", view.RalnoLix.AnnoGetMenuItemName(view.m_iCustomMenu, 0))
        ' Ticking Disabled leaves item 0 renamed and not enabled.
        Assert.False(view.RalnoLix.AnnoIsMenuItemEnabled(view.m_iCustomMenu, 0))
        customMenu.MenuItems(2).PerformClick()
        ' Deleting the custom menu sets the view's menu handle back to 0.
        Assert.Equal(0, view.m_iCustomMenu)
    End Sub

End Class
