Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Annotation menu: each handler works on the annotation of the active view, then repaints
    ''' the display.
    ''' </summary>
    Private Function ColorItems() As MenuItem()
        ' The ten items are in the engine's colour order, so an item's index is the colour number:
        ' MenuALRed, at index 3, stands for colour 3, and UpdateColorMenu checks item 3 when the
        ' engine reports 3.
        Return New MenuItem() {MenuALBlack, MenuALDarkGray, MenuALBlue, MenuALRed, MenuALPurple, MenuALGreen, MenuALCyan, MenuALYellow, MenuALLightGray, MenuALWhite}
    End Function

    ''' <summary>
    ''' The fourteen object tools are in the engine's object-type order, with Select at 0.
    ''' MenuAONote, at index 2, asks for object type 2, and UpdateObjectMenu reads the same indices
    ''' back to set the checks.
    ''' </summary>
    Private Function ObjectItems() As MenuItem()
        Return New MenuItem() {MenuAOSelect, MenuAOWhiteout, MenuAONote, MenuAOStamp, MenuAOHighlight, MenuAOLine, MenuAORect, MenuAOEllipse, MenuAORoundedrect, MenuAOText, MenuAOFreehand, MenuAOMetaFile, MenuAORubberStamp, MenuAOVoice}
    End Function

    Private Sub MenuAUDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAUDesign.Click
        SetUserMode(SyneVel.UserModes.mDesign)
    End Sub

    Private Sub MenuAURun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAURun.Click
        SetUserMode(SyneVel.UserModes.mRun)
    End Sub

    Private Sub MenuAObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAOWhiteout.Click, MenuAONote.Click, MenuAOHighlight.Click, MenuAOLine.Click, MenuAORect.Click, MenuAOEllipse.Click, MenuAORoundedrect.Click, MenuAOText.Click, MenuAOFreehand.Click, MenuAOVoice.Click
        ' A click in a maximized view's copied menu arrives with the copy's item. Mapping it to
        ' MainMenu1's item lets Array.IndexOf find it in ObjectItems; with the copy's item the
        ' index would be -1.
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The item's index in ObjectItems is the object type drawn next. Select, Stamp, MetaFile
        ' and the rubber stamps are not in this handler's list and run their own handlers, which
        ' do more first.
        view.RalnoLix.AnnoUISetNewObject(Array.IndexOf(ObjectItems(), sender))
        ' The type is read back from the engine, so the menu checks and pushed toolbar buttons
        ' match what was actually set.
        UpdateObjectMenu()
    End Sub

    Private Sub MenuAOSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAOSelect.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        view.SelectObj()
        UpdateObjectMenu()
    End Sub

    Private Sub MenuAODeselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAODeselect.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The deselect call draws through a device context taken from the display. The context is
        ' released right after that one call, and then the whole display is repainted.
        Dim hdc As Long = view.BiDisp.GetDC
        view.RalnoLix.AnnoObjDeselect(hdc)
        view.BiDisp.ReleaseDC(hdc)
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    Private Sub MenuAOMetaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAOMetaFile.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The menu is refreshed only when LoadMetaImage returns True; on False the checked tool
        ' stays as it was.
        If view.LoadMetaImage() Then UpdateObjectMenu()
    End Sub

    Private Sub MenuAOStamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAOStamp.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' As with the metafile, the menu checks change only when LoadStampImage reports success.
        If view.LoadStampImage() Then UpdateObjectMenu()
    End Sub

    ''' <summary>
    ''' The 28 kinds, in SyneVel.RubberStyle order from rubApproved = 1.
    ''' </summary>
    Private Sub MenuRubberStamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRApproved.Click, MenuRAssigned.Click, MenuRChecked.Click, MenuRCopy.Click, MenuRDraft.Click, MenuRExtended.Click, MenuRFax.Click, MenuRFaxed.Click, MenuRImportant.Click, MenuRInvoice.Click, MenuRNotice.Click, MenuROfficial.Click, MenuROnfile.Click, MenuRPaid.Click, MenuRPassed.Click, MenuRPending.Click, MenuRProcessed.Click, MenuRReceived.Click, MenuRRejected.Click, MenuRRelease.Click, MenuRSent.Click, MenuRShipped.Click, MenuRTopSecret.Click, MenuRUrgent.Click, MenuRVoid.Click, MenuRSecret.Click, MenuRConfidential.Click, MenuRClient.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim items() As MenuItem = {MenuRApproved, MenuRAssigned, MenuRChecked, MenuRCopy, MenuRDraft, MenuRExtended, MenuRFax, MenuRFaxed, MenuRImportant, MenuRInvoice, MenuRNotice, MenuROfficial, MenuROnfile, MenuRPaid, MenuRPassed, MenuRPending, MenuRProcessed, MenuRReceived, MenuRRejected, MenuRRelease, MenuRSent, MenuRShipped, MenuRTopSecret, MenuRUrgent, MenuRVoid, MenuRSecret, MenuRConfidential, MenuRClient}
        ' CurrentRStamp keeps the zero-based index in the items array, while the engine's rubber
        ' styles start at 1, hence the + 1. MenuRPaid, at index 13, sets style 14.
        view.CurrentRStamp = Array.IndexOf(items, sender)
        view.RalnoLix.AnnoUISetRubberStamp(view.CurrentRStamp + 1)
        Dim item As MenuItem
        ' Marking works like a radio group: only the clicked kind stays checked, and every other
        ' rubber stamp item is cleared.
        For Each item In items
            item.Checked = item Is sender
        Next
        UpdateObjectMenu()
    End Sub

    Private Sub MenuARotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAR90.Click, MenuAR180.Click, MenuAR270.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' MenuAR90 and MenuAR180 are tested by name. Any other sender, which from the Handles list
        ' can only be MenuAR270, turns the selected object 270 degrees.
        If sender Is MenuAR90 Then
            view.RalnoLix.AnnoUIRotateObj90()
        ElseIf sender Is MenuAR180 Then
            view.RalnoLix.AnnoUIRotateObj180()
        Else
            view.RalnoLix.AnnoUIRotateObj270()
        End If
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    Private Sub MenuAColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuALBlack.Click, MenuALDarkGray.Click, MenuALBlue.Click, MenuALRed.Click, MenuALPurple.Click, MenuALGreen.Click, MenuALCyan.Click, MenuALYellow.Click, MenuALLightGray.Click, MenuALWhite.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The index in ColorItems is the colour number, so MenuALBlue, at 2, sets colour 2.
        ' UpdateColorMenu then reads the engine's colour back to move the check and the pushed
        ' button.
        view.SetColor(Array.IndexOf(ColorItems(), sender))
        UpdateColorMenu()
    End Sub

    Private Sub MenuACCustomize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuACCustomize.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim dlg As New ColorDialog
        If dlg.ShowDialog() = DialogResult.OK Then
            ' A custom colour goes to the engine as red, green and blue bytes rather than as an
            ' index. UpdateColorMenu afterwards checks whichever item matches the number the
            ' engine then reports, if any.
            view.RalnoLix.AnnoUISetRGBColorComponents(dlg.Color.R, dlg.Color.G, dlg.Color.B)
            view.BiDisp.UpdateControl(0, 0, 0, 0)
            UpdateColorMenu()
        End If
    End Sub

    Private Sub MenuALineWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuALineWidth.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim dlg As New FormLineWidth
        ' The dialog works with a zero-based width, while the engine's width starts at 1. An
        ' engine width of 3 shows as 2, and a choice of 4 in the dialog is stored as 5.
        dlg.wwidth = view.RalnoLix.AnnoUIGetLineWidth() - 1
        dlg.ShowDialog()
        ' Only a width of zero or more is applied. A negative value left in wwidth when the dialog
        ' closes leaves the engine's width and the display untouched.
        If dlg.wwidth >= 0 Then
            view.RalnoLix.AnnoUISetLineWidth(dlg.wwidth + 1)
            view.BiDisp.UpdateControl(0, 0, 0, 0)
        End If
    End Sub

    Private Sub MenuALineType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuALLine.Click, MenuALArrow.Click, MenuALFilledArrow.Click, MenuALDoubleArrow.Click, MenuALDoubleFilledArrow.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim items() As MenuItem = {MenuALLine, MenuALArrow, MenuALFilledArrow, MenuALDoubleArrow, MenuALDoubleFilledArrow}
        ' The item's position in the list is the line type number, from 0 for a plain line to 4
        ' for a double filled arrow.
        view.RalnoLix.AnnoUISetLineType(Array.IndexOf(items, sender))
        Dim item As MenuItem
        For Each item In items
            item.Checked = item Is sender
        Next
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    Private Sub MenuATextAlignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuATCenter.Click, MenuATCenterVer.Click, MenuATLeft.Click, MenuATRight.Click, MenuATTop.Click, MenuATBottom.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' Center, Left and Right set the horizontal alignment. CenterVer, Top and the remaining
        ' sender, Bottom, set the vertical one, and the same TextAlignment values serve both axes.
        If sender Is MenuATCenter Then
            view.RalnoLix.AnnoUISetTextAlign(SyneVel.TextAlignment.ataCenter)
        ElseIf sender Is MenuATLeft Then
            view.RalnoLix.AnnoUISetTextAlign(SyneVel.TextAlignment.ataLeft)
        ElseIf sender Is MenuATRight Then
            view.RalnoLix.AnnoUISetTextAlign(SyneVel.TextAlignment.ataRight)
        ElseIf sender Is MenuATCenterVer Then
            view.RalnoLix.AnnoUISetTextVAlign(SyneVel.TextAlignment.ataCenter)
        ElseIf sender Is MenuATTop Then
            view.RalnoLix.AnnoUISetTextVAlign(SyneVel.TextAlignment.ataTop)
        Else
            view.RalnoLix.AnnoUISetTextVAlign(SyneVel.TextAlignment.ataBottom)
        End If
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' The font chosen is kept in Form1's font fields and set on the selected object and the next.
    ''' </summary>
    Private Sub MenuAFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAFont.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The dialog opens on the last font chosen, rebuilt from the stored fields. A weight of
        ' 700 or more counts as bold.
        Dim style As FontStyle = FontStyle.Regular
        If nWeight >= 700 Then style = style Or FontStyle.Bold
        If aFontItalic Then style = style Or FontStyle.Italic
        If aFontUnderline Then style = style Or FontStyle.Underline
        If aFontStrikethru Then style = style Or FontStyle.Strikeout
        fontDialog.Font = New Font(aFontName, aFontSize, style)
        ' On cancel nothing is stored, and the object keeps its font.
        If fontDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        aFontName = fontDialog.Font.Name
        ' CInt rounds the point size to a whole number, with halves going to even: 10.5 points
        ' become 10, and 11.5 become 12.
        aFontSize = CInt(fontDialog.Font.SizeInPoints)
        ' Only the weights 400 and 700 are kept. A bold font is stored as 700 and any other as
        ' 400.
        If fontDialog.Font.Bold Then nWeight = 700 Else nWeight = 400
        aFontItalic = fontDialog.Font.Italic
        aFontUnderline = fontDialog.Font.Underline
        aFontStrikethru = fontDialog.Font.Strikeout
        ' The size goes to the engine as a negative pixel height at 96 pixels per inch, and
        ' integer division truncates toward zero. So 12 points give -1152 \ 72 = -16, and 10
        ' points give -960 \ 72 = -13.
        view.RalnoLix.AnnoObjSetFont(-aFontSize * 96 \ 72, 0, 0, 0, nWeight, aFontItalic, aFontUnderline, aFontStrikethru, 0, 0, 0, 0, 0, aFontName)
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    Private Sub MenuAChangeNoteTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAChangeNoteTextColor.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim dlg As New ColorDialog
        If dlg.ShowDialog() = DialogResult.OK Then
            ' Note text gets its colour through its own call, apart from the colour set by
            ' Customize. The dialog opens on its default colour, not on the note's current one.
            view.RalnoLix.AnnoUISetNoteTextColor(dlg.Color.R, dlg.Color.G, dlg.Color.B)
            view.BiDisp.UpdateControl(0, 0, 0, 0)
        End If
    End Sub

    Private Sub MenuAEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAECopy.Click, MenuAEPaste.Click, MenuAECut.Click, MenuEUAnnotation.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The three clipboard items are tested by name. Every other sender, which from the Handles
        ' list is only MenuEUAnnotation, undoes the last annotation change.
        If sender Is MenuAECopy Then
            view.RalnoLix.AnnoCopyToClipboard()
        ElseIf sender Is MenuAEPaste Then
            view.RalnoLix.AnnoPasteFromClipboard()
        ElseIf sender Is MenuAECut Then
            view.RalnoLix.AnnoCutToClipboard()
        Else
            view.RalnoLix.AnnoUIUndo()
        End If
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' UndoLevel reaches the annotation and the image of every open view.
    ''' </summary>
    Private Sub MenuEUSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEUSet.Click
        ' The box offers the current level. A cancel returns an empty string, which fails
        ' IsNumeric, so nothing changes.
        Dim answer As String = InputBox("Number of undo levels:", "Annotation", CStr(UndoLevel))
        If Not IsNumeric(answer) Then Exit Sub
        ' The level must fit a Short from 0 to 32767. CInt and CShort round a fraction, so an
        ' answer of "2.6" sets 3 levels.
        If CInt(answer) < 0 Or CInt(answer) > Short.MaxValue Then Exit Sub
        UndoLevel = CShort(answer)
        Dim view As AnnoView
        ' Every open view gets the new level, not just the active one. Each view's annotation and
        ' image are both set, so their undo depths stay equal.
        For Each view In Me.MdiChildren
            view.RalnoLix.SetUndoLevel(UndoLevel)
            view.BiDisp.SetUndoLevel(UndoLevel)
        Next
    End Sub

    Private Sub MenuALayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuALayer.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        Dim dlg As New FormLayer
        ' The layer dialog gets this form as pparent and runs modally until the user closes it.
        dlg.pparent = Me
        dlg.ShowDialog()
    End Sub

    Private Sub MenuASave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuASave.Click
        AnnoSave()
    End Sub

    Private Sub MenuASaveSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuASaveSel.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim fileName As String = AnnotationFile(New SaveFileDialog)
        If fileName Is Nothing Then Exit Sub
        ' A False return from AnnoObjSaveSelected is reported as "no object selected".
        If Not view.RalnoLix.AnnoObjSaveSelected(fileName) Then
            MessageBox.Show("No annotation object is selected.", "Annotation", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub MenuALoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuALoad.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim fileName As String = AnnotationFile(New OpenFileDialog)
        If fileName Is Nothing Then Exit Sub
        If Not view.RalnoLix.AnnoLoadFromFile(fileName) Then
            MessageBox.Show("Error loading annotation.", "Annotation", MessageBoxButtons.OK)
        End If
        ' The display is repainted whether the load succeeded or not.
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' The objects become part of the image, which the display then shows; the document changes.
    ''' </summary>
    Private Sub MenuABurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuABurn.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim hOld As Long = view.BiDisp.hDib
        ' The engine returns a new image handle with the objects drawn into it. A return of 0 ends
        ' here, leaving the display, the old image and the document as they were.
        Dim hNew As Long = view.RalnoLix.AnnoBurnin(hOld)
        If hNew = 0 Then Exit Sub
        ' The display takes the new handle before the old one is dropped, so it never refers to an
        ' image that has been dropped.
        view.BiDisp.hDib = hNew
        view.BiDisp.DropDIB(hOld)
        ' The pixels have changed, so the document is marked dirty.
        view.GetDocument().isDirty = True
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    Private Sub menuACustomMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuACreateCustomMenu.Click, menuAModifyCustomMenu.Click, menuADeleteCustomMenu.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' Create and Modify are tested by name. The remaining sender, menuADeleteCustomMenu,
        ' deletes.
        If sender Is menuACreateCustomMenu Then
            view.CreateCustomMenu()
        ElseIf sender Is menuAModifyCustomMenu Then
            view.ModifyCustomMenu()
        Else
            view.DeleteCustomMenu()
        End If
    End Sub

    ''' <summary>
    ''' Each annotation toolbar button does what its menu item does.
    ''' </summary>
    Private Sub AnnoToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles AnnoToolBar.ButtonClick
        ' The two arrays are parallel: a button and the menu item at the same index go together.
        ' ASelectButton at 0 clicks MenuAOSelect, and ABurnButton at 16 clicks MenuABurn, so a new
        ' button needs its item at the same position.
        Dim buttons() As ToolBarButton = {ASelectButton, AEllipseButton, AHighlightButton, ALineButton, ANoteButton, AFontButton, ARectButton, ARoundRectButton, ATextButton, AFreehandButton, AStampButton, AWhiteoutButton, AMetaButton, AVoiceButton, ALoadButton, ASaveButton, ABurnButton}
        Dim items() As MenuItem = {MenuAOSelect, MenuAOEllipse, MenuAOHighlight, MenuAOLine, MenuAONote, MenuAFont, MenuAORect, MenuAORoundedrect, MenuAOText, MenuAOFreehand, MenuAOStamp, MenuAOWhiteout, MenuAOMetaFile, MenuAOVoice, MenuALoad, MenuASave, MenuABurn}
        Dim i As Integer = Array.IndexOf(buttons, e.Button)
        If i >= 0 Then
            ' PerformClick raises the item's Click, so the button runs the same handler as the
            ' menu item. The item belongs to MainMenu1, so MainMenuItem hands it back unchanged.
            items(i).PerformClick()
        ElseIf Array.IndexOf(ColorButtons(), e.Button) >= 0 Then
            ' A colour button's index in ColorButtons is its index in ColorItems, so ARedButton
            ' clicks MenuALRed.
            ColorItems()(Array.IndexOf(ColorButtons(), e.Button)).PerformClick()
        End If
        ' Both menus are refreshed after any button, so the pushed tool and colour buttons follow
        ' what the engine now reports.
        UpdateObjectMenu()
        UpdateColorMenu()
    End Sub

End Class
