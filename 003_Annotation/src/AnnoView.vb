' Shows one image page in BiDisp and routes its keyboard and mouse events to RalnoLix, which edits
' annotations on BiDisp's device context. The input handlers take a DC from BiDisp, pass it to
' RalnoLix and release it. When RalnoLix reports a change, the handler asks RalnoLix for its
' update rectangle and hands it to BiDisp.UpdateControl, so only that area is repainted. Saving
' writes the current DIB through COM objects created by ProgID, chosen by a filter number (1 TIFF,
' 2 bitmap, 3 CALS), and then offers to save the annotations. Closing works with the owning
' document's isDirty flag and viewList. The custom pop-up menu handle m_iCustomMenu is shared by
' the menu methods and the mouse-down handler, with 0 meaning no menu.
Imports System.ComponentModel
Imports AxBIDISPLib
Imports AxSyneVel
Imports System.IO

''' <summary>
''' MDI child window for one page of an AnnoDoc. BiDisp shows the image and RalnoLix draws and edits
''' annotations on BiDisp's device context; user input reaches RalnoLix only while Zoom and Magnify
''' are both 0.
''' </summary>
Public Class AnnoView
    ''' <summary>
    ''' Page count of the document, shown before the colon in the window title by SetTitle.
    ''' </summary>
    Public m_nNumOfPages As Short
    ''' <summary>
    ''' Zero-based index of the page on display; SetTitle shows it plus one, and SaveAs passes it to
    ''' AnnoSaveToTiffExt.
    ''' </summary>
    Public m_nCurrentImage As Short
    ''' <summary>
    ''' Selects how CheckAnnoSave stores annotations: -1 suppresses the prompt, 1 writes into the
    ''' document's TIFF, and any other value goes through mainWin.AnnoSave.
    ''' </summary>
    Public m_ImageType As Short
    ''' <summary>
    ''' Reset to -1 when the form loads.
    ''' </summary>
    Public CurrentRStamp As Short
    ''' <summary>
    ''' Owning document; this view sits in its viewList until Closing removes it, and its isDirty
    ''' flag decides whether closing asks to save.
    ''' </summary>
    Private myDoc As AnnoDoc
    ''' <summary>
    ''' Typed reference to the MDI parent, kept so Form1 methods such as AnnoSave and the menu
    ''' updaters can be called.
    ''' </summary>
    Private mainWin As Form1
    ''' <summary>
    ''' Handle returned by AnnoCreateCustomMenu. Zero means no custom menu, and mouse-down then
    ''' falls back to RalnoLix.OnMouseDown.
    ''' </summary>
    Public m_iCustomMenu As Integer

    'Autoscroll must be set to false to correctly display annotation object at all zoom ratios. You can enable it if
    'ConstantLineThickness property is set to false and you can ignore line thickness problem.

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets MdiParent and also stores the parent as Form1, because MdiParent alone gives only a
    ''' Form.
    ''' </summary>
    Public Sub New(ByVal doc As AnnoDoc, ByVal parent As Form1)
        InitializeComponent()
        myDoc = doc
        Me.MdiParent = parent
        mainWin = parent
        m_iCustomMenu = 0
    End Sub

    Function GetDocument() As AnnoDoc
        Return Me.myDoc
    End Function

    ''' <summary>
    ''' Does nothing until BiDisp holds a DIB. With 5 pages and m_nCurrentImage = 2, the title
    ''' becomes "name - 5:3".
    ''' </summary>
    Public Sub SetTitle()
        If BiDisp.hDib <> 0 Then
            Me.Text = GetDocument.szFileName & " - " & Convert.ToString(m_nNumOfPages, 10) + ":" + Convert.ToString(m_nCurrentImage + 1, 10)
        End If
    End Sub

    ''' <summary>
    ''' Appends the extension for the chosen filter, writes BiDisp's current DIB, clears isDirty on
    ''' success and then offers to save the annotations.
    ''' </summary>
    Public Sub SaveAs(ByVal fileName As String, ByVal filter As Integer)
        Dim hDib As Long
        Dim bResult As Boolean
        Dim BiObj As Object
        Dim ShowErr As Boolean = True

        ' An extension is added only when the name has none. For example, "page" with filter 2
        ' becomes "page.bmp", while "page.png" with filter 1 keeps its name but is still written
        ' as TIFF.
        If Path.GetExtension(fileName).Length = 0 Then
            Select Case filter
                Case 1 ' Tiff file
                    fileName = fileName & ".tif"
                Case 2
                    fileName = fileName & ".bmp"
                Case 3
                    fileName = fileName & ".cal"
            End Select
        End If
        hDib = BiDisp.hDib
        ' Without a loaded DIB the method returns silently and the document stays dirty.
        If hDib <> 0 Then
            ' A filter outside 1 to 3 leaves bResult False, which leads to the generic error
            ' message below.
            Select Case filter
                Case 1 ' Tiff file
                    BiObj = CreateObject("BITIFF.BITiffCtrl.1")
                    bResult = BiObj.SaveDIBInTiffFormat(fileName, hDib, 0, True)
                    If Not bResult Then
                        ' When the TIFF save fails but BiTiffGetLastError returns 0, ShowErr is
                        ' cleared and no error box is shown for that failure.
                        If BiObj.BiTiffGetLastError = 0 Then
                            ShowErr = False
                        End If
                    End If
                    BiObj = Nothing
                Case 2 'Bitmap
                    BiObj = CreateObject("BIDIB.BIDIBCtrl.1")
                    bResult = BiObj.SaveDIB(fileName, hDib)
                Case 3 ' CALS
                    ' CALS accepts only 1-bit images. The method returns before writing, so
                    ' isDirty stays set, and a close waiting on this save is cancelled.
                    If BiDisp.ColorDepth > 1 Then
                        MessageBox.Show("Invalid color depth. This image format supports 1 bit images only." & vbCrLf _
                        & "For dithering and color converion function, please check the Image SDK or Document Imaging SDK.", "Error")
                        Exit Sub
                    End If
                    ' The wait cursor covers only the CALS write and is reset to the default
                    ' cursor right after it.
                    Cursor = System.Windows.Forms.Cursors.WaitCursor
                    BiObj = CreateObject("BITIFF.BITiffCtrl.1")
                    bResult = BiObj.SaveCALS(fileName, hDib, 90, 270, False)
                    BiObj = Nothing
                    Cursor = System.Windows.Forms.Cursors.Default
            End Select
            If bResult Then
                GetDocument().isDirty = False
                If filter = 1 Then

                    'You can UNDO annotation changes after saving to the same or a different image by calling this method with last parameter as 3.
                    If MessageBox.Show("Do you want to save the annotation object(s) to the TIFF file?", "Annotation", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        BiObj = CreateObject("BITIFF.BITiffCtrl.1")
                        ' Reads the page count of the file just written, so the last page index,
                        ' nPages - 1, can be passed to AnnoSaveToTiffExt together with
                        ' m_nCurrentImage in append mode.
                        Dim nPages As Integer = BiObj.GetNumberOfImagesInTiffFile(fileName)
                        BiObj = Nothing
                        If Not RalnoLix.AnnoSaveToTiffExt(fileName, 0, SyneVel.SaveAnnoToTiffModes.SAVE_ANNO_APPEND, m_nCurrentImage, nPages - 1) Then
                            ' A failed annotation write is reported, but isDirty has already been
                            ' cleared because the image itself was saved.
                            MessageBox.Show("Error saving annotation to the TIFF file.", "Annotation")
                            Exit Sub
                        End If
                    End If
                Else
                    ' In this branch filter is never 1, so CheckAnnoSaveAs always ends in
                    ' mainWin.AnnoSave when the user agrees.
                    CheckAnnoSaveAs(filter)
                    Exit Sub
                End If
            Else

                'Saving DIB in Tiff file will return Unhandled exception error in Windows Explorer without this message.
                If ShowErr Then
                    MessageBox.Show("Error saving file.", "Annotation", MessageBoxButtons.OK)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The save prompt appears only when the document is dirty and this is its last view; other
    ''' views close without asking. Every path that lets the close continue removes this view from
    ''' viewList, while both Cancel paths and an image that was not saved set e.Cancel and keep it.
    ''' </summary>
    Private Sub AnnoView_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' And evaluates both operands. A document that is clean, or has other views open, goes to
        ' the Else branch.
        If myDoc.isDirty And myDoc.viewList.Count = 1 Then
            Dim result As DialogResult
            result = MessageBox.Show("Do you want to Save changes ?", "Annotation", MessageBoxButtons.YesNoCancel)
            Select Case result
                Case DialogResult.Yes
                    Dim SaveFileDialog1 As New SaveFileDialog
                    Dim Ret As DialogResult
                    ' The order of the filter list makes FilterIndex 1, 2 and 3 match the TIFF,
                    ' bitmap and CALS numbering that SaveAs expects.
                    SaveFileDialog1.Filter = "Tiff Files (*.tif)|*.tif|Bitmap Files (*.bmp)|*.bmp|CALS Files (*.cal)|*.cal"
                    SaveFileDialog1.DefaultExt = ".tif"
                    Ret = SaveFileDialog1.ShowDialog()
                    If Ret = DialogResult.OK Then
                        ' SaveAs clears isDirty only after a successful image write, which the
                        ' check below relies on.
                        SaveAs(SaveFileDialog1.FileName, SaveFileDialog1.FilterIndex)
                        ' An image that was not written keeps the view open with its changes.
                        If myDoc.isDirty Then
                            e.Cancel = True
                            Exit Sub
                        End If
                        myDoc.viewList.Remove(Me)
                        Exit Sub
                    ElseIf Ret = DialogResult.Cancel Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
                Case DialogResult.No
                    myDoc.viewList.Remove(Me)
                    Exit Sub
            End Select
        Else
            ' Views that skip the save prompt still get a chance to store changed annotations
            ' before they leave viewList.
            CheckAnnoSave()
            myDoc.viewList.Remove(Me)
        End If
    End Sub

    ''' <summary>
    ''' A child count of 1 is taken to mean this form is the last MDI child, so the main window's
    ''' item, annotation and color controls are disabled.
    ''' </summary>
    Private Sub AnnoView_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If mainWin.MdiChildren.Length = 1 Then
            mainWin.DisableItems()
            mainWin.DisableAnno()
            mainWin.DisableColorButtons()
        End If
    End Sub

    ''' <summary>
    ''' Lets RalnoLix run its selection step on BiDisp's DC, turns on selection frames and repaints
    ''' only the rectangle RalnoLix reports.
    ''' </summary>
    Public Sub SelectObj()
        Dim hdc As Long
        hdc = BiDisp.GetDC
        Dim left As Integer = 0
        Dim top As Integer
        Dim right As Integer = 0
        Dim bottom As Integer = 0
        RalnoLix.AnnoUISelect(hdc)
        BiDisp.ReleaseDC(hdc)
        RalnoLix.AnnoUIEnableDrawFrames(True)
        RalnoLix.AnnoUIGetUpdateRect(left, top, right, bottom)
        BiDisp.UpdateControl(left, top, right, bottom)
    End Sub

    ''' <summary>
    ''' Returns False when the dialog is cancelled or the name does not end in EMF. It returns True
    ''' once a metafile was chosen, even if AnnoUISetMetafile rejected it, in which case only the
    ''' message is shown.
    ''' </summary>
    Public Function LoadMetaImage() As Boolean
        Dim fdOpenImageFile As New OpenFileDialog
        fdOpenImageFile.Filter = "Enhanced Meta Files (*.emf)|*.emf"
        fdOpenImageFile.FileName = ""
        fdOpenImageFile.DefaultExt = ".emf"
        fdOpenImageFile.CheckFileExists = True
        fdOpenImageFile.CheckPathExists = True
        fdOpenImageFile.Title = "Open the Metafile"
        If fdOpenImageFile.ShowDialog() = DialogResult.OK Then
            ' Compares the last three characters in upper case, so "logo.Emf" passes and
            ' "logo.emf2" does not.
            If fdOpenImageFile.FileName.ToUpper.Substring(fdOpenImageFile.FileName.Length - 3, 3) <> "EMF" Then
                Return False
            Else
                If Not RalnoLix.AnnoUISetMetafile(fdOpenImageFile.FileName) Then
                    MessageBox.Show("Unable to load stamp file!", "Annotation", MessageBoxButtons.OK)
                End If
            End If
        Else
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns False only when the dialog is cancelled. A stamp that fails to load still returns
    ''' True after the error message.
    ''' </summary>
    Public Function LoadStampImage() As Boolean
        Dim fdOpenImageFile As New OpenFileDialog
        fdOpenImageFile.Filter = "Tiff Files (*.tif)|*.tif;*.tiff|Bitmap Files (*.bmp)|*.bmp"
        fdOpenImageFile.FileName = ""
        fdOpenImageFile.DefaultExt = ".tif"
        fdOpenImageFile.CheckFileExists = True
        fdOpenImageFile.CheckPathExists = True
        fdOpenImageFile.Title = "Open the Stamp Image"
        If fdOpenImageFile.ShowDialog() = DialogResult.OK Then
            Dim hDib As Long
            hDib = 0
            ' FilterIndex picks the loader: 1 uses the TIFF control and 2 the DIB control. A load
            ' that returns 0 leaves hDib at 0 and triggers the message below.
            Select Case fdOpenImageFile.FilterIndex
                Case 1 ' Tiff file
                    Dim BiObj As Object
                    BiObj = CreateObject("BITIFF.BITiffCtrl.1")
                    hDib = BiObj.LoadTiffIntoDIB(fdOpenImageFile.FileName, 0, False)
                Case 2
                    Dim BiObj As Object
                    BiObj = CreateObject("BIDIB.BIDIBCtrl.1")
                    hDib = BiObj.LoadDIBFromFile(fdOpenImageFile.FileName)
            End Select
            If hDib <> 0 Then
                RalnoLix.AnnoUISetImage(hDib)
                BiDisp.DropDIB(hDib)
            Else
                MessageBox.Show("Unable to load stamp file!", "Annotation", MessageBoxButtons.OK)
            End If
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Passes the color to RalnoLix, then repaints just the area RalnoLix reports as changed.
    ''' </summary>
    Public Sub SetColor(ByVal color As Integer)
        Dim left As Integer
        Dim top As Integer = 0
        Dim right As Integer = 0
        Dim bottom As Integer = 0
        RalnoLix.AnnoUISetColor(color)
        RalnoLix.AnnoUIGetUpdateRect(left, top, right, bottom)
        BiDisp.UpdateControl(left, top, right, bottom)
    End Sub

    ''' <summary>
    ''' Prompts only when RalnoLix.AnnoUIGetSaved is true and m_ImageType is not -1.
    ''' </summary>
    Private Sub CheckAnnoSave()

        If RalnoLix.AnnoUIGetSaved And m_ImageType <> -1 Then
            If MessageBox.Show("The Annotation has changed. Do you want to save it?", "Annotation", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' Type 1 writes the annotations into the document's own file through
                ' AnnoSaveToTiff; every other type is delegated to the main window.
                If m_ImageType = 1 Then
                    RalnoLix.AnnoSaveToTiff(GetDocument.szFileName, 0)
                Else
                    mainWin.AnnoSave()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike CheckAnnoSave, prompts without checking whether the annotations changed. With iFilter
    ''' 1 it writes into GetDocument.szFileName.
    ''' </summary>
    Private Sub CheckAnnoSaveAs(ByVal iFilter As Integer)
        If MessageBox.Show("Do you want to save the annotation to file?", "Annotation", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            If iFilter = 1 Then

                RalnoLix.AnnoSaveToTiff(GetDocument.szFileName, 0)
            Else
                mainWin.AnnoSave()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sizes BiDisp to fill the client area, resets CurrentRStamp to -1 and turns BiDisp.Cut off.
    ''' </summary>
    Private Sub AnnoView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TheRectangle As Rectangle = Me.ClientRectangle
        BiDisp.Height = TheRectangle.Height
        BiDisp.Width = TheRectangle.Width
        BiDisp.Left = TheRectangle.X
        BiDisp.Top = TheRectangle.Y
        CurrentRStamp = -1
        BiDisp.Cut = False
    End Sub

    ''' <summary>
    ''' Keeps BiDisp covering the whole client area after every size change, matching the layout set
    ''' in Load.
    ''' </summary>
    Private Sub AnnoView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim TheRectangle As Rectangle = Me.ClientRectangle
        BiDisp.Height = TheRectangle.Height
        BiDisp.Width = TheRectangle.Width
        BiDisp.Left = TheRectangle.X
        BiDisp.Top = TheRectangle.Y
    End Sub

    ''' <summary>
    ''' RalnoLix draws the annotations onto the DC that BiDisp supplies for each paint, so they
    ''' appear over the image every time BiDisp repaints.
    ''' </summary>
    Private Sub BiDisp_PaintEvent(ByVal sender As Object, ByVal e As AxBIDISPLib._DBIDispEvents_PaintEvent) Handles BiDisp.PaintEvent
        RalnoLix.AnnoUIOnPaint(e.hDC)
    End Sub

    ''' <summary>
    ''' Passes the key code and shift state to RalnoLix. A true result means something changed, so
    ''' only the reported rectangle is refreshed.
    ''' </summary>
    Private Sub BiDisp_KeyDownEvent(ByVal sender As Object, ByVal e As AxBIDISPLib._DBIDispEvents_KeyDownEvent) Handles BiDisp.KeyDownEvent
        If BiDisp.Zoom = 0 And BiDisp.Magnify = 0 Then
            Dim hdc As Long
            Dim left As Integer = 0
            Dim top As Integer = 0
            Dim right As Integer = 0
            Dim bottom As Integer = 0
            Dim bRecalc As Boolean
            hdc = BiDisp.GetDC
            bRecalc = RalnoLix.AnnoUIOnKeyDown(hdc, e.keyCode, e.shift)
            BiDisp.ReleaseDC(hdc)
            If bRecalc Then
                RalnoLix.AnnoUIGetUpdateRect(left, top, right, bottom)
                BiDisp.UpdateControl(left, top, right, bottom)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the character code to AnnoUIOnChar and refreshes the reported area when RalnoLix asks
    ''' for it.
    ''' </summary>
    Private Sub BiDisp_KeyPressEvent(ByVal sender As Object, ByVal e As AxBIDISPLib._DBIDispEvents_KeyPressEvent) Handles BiDisp.KeyPressEvent
        If BiDisp.Zoom = 0 And BiDisp.Magnify = 0 Then
            Dim hdc As Long
            Dim left As Integer = 0
            Dim top As Integer = 0
            Dim right As Integer = 0
            Dim bottom As Integer = 0
            Dim bRecalc As Boolean
            hdc = BiDisp.GetDC
            bRecalc = RalnoLix.AnnoUIOnChar(hdc, e.keyAscii)
            BiDisp.ReleaseDC(hdc)
            If bRecalc Then
                RalnoLix.AnnoUIGetUpdateRect(left, top, right, bottom)
                BiDisp.UpdateControl(left, top, right, bottom)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the key-down handler for key release, using AnnoUIOnKeyUp.
    ''' </summary>
    Private Sub BiDisp_KeyUpEvent(ByVal sender As Object, ByVal e As AxBIDISPLib._DBIDispEvents_KeyUpEvent) Handles BiDisp.KeyUpEvent
        If BiDisp.Zoom = 0 And BiDisp.Magnify = 0 Then
            Dim hdc As Long
            Dim left As Integer = 0
            Dim top As Integer = 0
            Dim right As Integer = 0
            Dim bottom As Integer = 0
            Dim bRecalc As Boolean

            hdc = BiDisp.GetDC
            bRecalc = RalnoLix.AnnoUIOnKeyUp(hdc, e.keyCode, e.shift)
            BiDisp.ReleaseDC(hdc)
            If bRecalc Then
                RalnoLix.AnnoUIGetUpdateRect(left, top, right, bottom)
                BiDisp.UpdateControl(left, top, right, bottom)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Captures the mouse so the matching mouse-up reaches BiDisp even outside the control. Capture
    ''' and its release in MouseUp both happen only while Zoom and Magnify are 0.
    ''' </summary>
    Private Sub BiDisp_MouseDownEvent(ByVal sender As Object, ByVal e As AxBIDISPLib._DBIDispEvents_MouseDownEvent) Handles BiDisp.MouseDownEvent
        If BiDisp.Zoom = 0 And BiDisp.Magnify = 0 Then
            BiDisp.SetCapture()
            Dim hdc As Long
            Dim left As Integer = 0
            Dim top As Integer
            Dim right As Integer = 0
            Dim bottom As Integer = 0
            Dim bRecalc As Boolean

            hdc = BiDisp.GetDC
            ' The custom menu is used only when a handle exists and holds at least one item. And
            ' evaluates both sides, so the item count is queried even when the handle is 0.
            If m_iCustomMenu > 0 And RalnoLix.AnnoGetMenuItemsCount(m_iCustomMenu) > 0 Then
                bRecalc = RalnoLix.OnMouseDownExt(m_iCustomMenu, hdc, e.button, e.shift, CType(BiDisp.MouseX, Integer), CType(BiDisp.MouseY, Integer))
            Else
                bRecalc = RalnoLix.OnMouseDown(hdc, e.button, e.shift, CType(BiDisp.MouseX, Integer), CType(BiDisp.MouseY, Integer))
            End If
            BiDisp.ReleaseDC(hdc)

            If bRecalc Then
                RalnoLix.AnnoUIGetUpdateRect(left, top, right, bottom)
                BiDisp.UpdateControl(left, top, right, bottom)
            End If
        End If
    End Sub

    ''' <summary>
    ''' RalnoLix's result is not used here, so no UpdateControl call follows a mouse move.
    ''' </summary>
    Private Sub BiDisp_MouseMoveEvent(ByVal sender As Object, ByVal e As AxBIDISPLib._DBIDispEvents_MouseMoveEvent) Handles BiDisp.MouseMoveEvent
        If BiDisp.Zoom = 0 And BiDisp.Magnify = 0 Then
            Dim hdc As Long
            hdc = BiDisp.GetDC
            RalnoLix.OnMouseMove(hdc, e.button, e.shift, CType(BiDisp.MouseX, Integer), CType(BiDisp.MouseY, Integer))
            BiDisp.ReleaseDC(hdc)
        End If
    End Sub

    ''' <summary>
    ''' Releases capture, finishes the annotation action and refreshes the color menu. With Zoom or
    ''' Magnify active, it instead marks the annotations for recalculation and repaints.
    ''' </summary>
    Private Sub BiDisp_MouseUpEvent(ByVal sender As Object, ByVal e As AxBIDISPLib._DBIDispEvents_MouseUpEvent) Handles BiDisp.MouseUpEvent
        If BiDisp.Zoom = 0 And BiDisp.Magnify = 0 Then
            Dim hdc As Long
            Dim left As Integer = 0
            Dim top As Integer
            Dim right As Integer = 0
            Dim bottom As Integer = 0
            Dim bRecalc As Boolean

            hdc = BiDisp.GetDC
            BiDisp.ReleaseCapture()
            bRecalc = RalnoLix.OnMouseUp(hdc, e.button, e.shift, CType(BiDisp.MouseX, Integer), CType(BiDisp.MouseY, Integer))
            ' Runs after every mouse-up in annotation mode, whether or not RalnoLix reported a
            ' change.
            mainWin.UpdateColorMenu()
            BiDisp.ReleaseDC(hdc)
            If bRecalc Then
                RalnoLix.AnnoUIGetUpdateRect(left, top, right, bottom)
                BiDisp.UpdateControl(left, top, right, bottom)
                Exit Sub
            End If
        Else
            RalnoLix.AnnoUISetRecalc(True)

            'Transformation state has changed. Annotation object(s) must be recalculated and redrawn after Zoom/Rotate/Magnify.
            BiDisp.UpdateControl(0, 0, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Shows a fixed informational message whenever RalnoLix raises AnnoDefined.
    ''' </summary>
    Private Sub RalnoLix_AnnoDefined(ByVal sender As Object, ByVal e As System.EventArgs) Handles RalnoLix.AnnoDefined
        MsgBox("Annotation message.", MsgBoxStyle.Information, "Annotation Sample")

    End Sub

    ''' <summary>
    ''' GetEventObjArea fills the four values by reference with the area of the object that raised
    ''' the event; they are shown with its type and hyperlink type.
    ''' </summary>
    Private Sub RalnoLix_UserDefined(ByVal sender As Object, ByVal e As System.EventArgs) Handles RalnoLix.UserDefined
        Dim left As Long = 0
        Dim top As Long = 0
        Dim width As Long = 0
        Dim height As Long = 0

        RalnoLix.GetEventObjArea(left, top, width, height)
        MsgBox("Object Type: " + CStr(RalnoLix.GetEventObjType()) + ControlChars.NewLine + _
               "Object Position: " + CStr(left) + ", " + CStr(top) + ControlChars.NewLine + _
               "Object Width: " + CStr(width) + ControlChars.NewLine + _
               "Object Height: " + CStr(height) + ControlChars.NewLine + _
               "Hyperlink Type: " + CStr(RalnoLix.GetEventObjHyperlinkType()), MsgBoxStyle.Information, "Annotation Sample")
    End Sub

    ''' <summary>
    ''' Also requires Mapping to be off. Button and shift are passed as 0, and the object menu is
    ''' refreshed even when nothing changed.
    ''' </summary>
    Private Sub BiDisp_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BiDisp.DblClick
        If BiDisp.Zoom = 0 And BiDisp.Magnify = 0 And Not BiDisp.Mapping Then
            Dim hdc As Long
            Dim left As Integer = 0
            Dim top As Integer
            Dim right As Integer = 0
            Dim bottom As Integer = 0
            Dim bRecalc As Boolean

            hdc = BiDisp.GetDC
            bRecalc = RalnoLix.OnMouseDblClick(hdc, 0, 0, CType(BiDisp.MouseX, Integer), CType(BiDisp.MouseY, Integer))
            BiDisp.ReleaseDC(hdc)
            If bRecalc Then
                RalnoLix.AnnoUIGetUpdateRect(left, top, right, bottom)
                BiDisp.UpdateControl(left, top, right, bottom)
            End If
            mainWin.UpdateObjectMenu()
        End If
    End Sub

    ''' <summary>
    ''' Maps a SyneVel object type to display text. -1 and any unlisted value produce the same "no
    ''' object selected" text.
    ''' </summary>
    Public Function GetTypeName(ByVal iAnnoType As Short) As String
        Select Case iAnnoType
            Case SyneVel.ObjectType.aotWout
                Return "White out"
            Case SyneVel.ObjectType.aotNote
                Return "Note"
            Case SyneVel.ObjectType.aotStamp
                Return "Stamp"
            Case SyneVel.ObjectType.aotHighlight
                Return "Highlight"
            Case SyneVel.ObjectType.aotLine
                Return "Line"
            Case SyneVel.ObjectType.aotRect
                Return "Rectangle"
            Case SyneVel.ObjectType.aotCircle
                Return "Ellipse"
            Case SyneVel.ObjectType.aotRoundRect
                Return "Rounded rectangle"
            Case SyneVel.ObjectType.aotText
                Return "Text"
            Case SyneVel.ObjectType.aotFreeHand
                Return "Freehand"
            Case SyneVel.ObjectType.aotMeta
                Return "Metafile"
            Case SyneVel.ObjectType.aotRubberStamp
                Return "Rubber stamp"
            Case SyneVel.ObjectType.aotVoice
                Return "Voice"
            Case -1
                Return "No annotation object is selected"
            Case Else
                Return "No annotation object is selected"
        End Select
    End Function
    ''' <summary>
    ''' A zero retValue shows nothing; any other value is shown with the type name from GetTypeName.
    ''' </summary>
    Private Sub RalnoLix_CustomMenuItemClicked(ByVal sender As Object, ByVal e As AxSyneVel._DRalnoLixEvents_CustomMenuItemClickedEvent) Handles RalnoLix.CustomMenuItemClicked
        If e.retValue <> 0 Then
            MessageBox.Show("Return Value: " + Convert.ToString(e.retValue) + ControlChars.CrLf + "" + "Object Type: " + GetTypeName(e.objectType), "Annotation Sample", _
                MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    ''' <summary>
    ''' Creates a menu handle, then adds one item per confirmed dialog. Yes adds the item and
    ''' reopens the dialog. Any other result except Cancel adds the item and stops, and Cancel stops
    ''' without adding. For example, Yes, Yes, then OK gives three items.
    ''' </summary>
    Public Sub CreateCustomMenu()
        m_iCustomMenu = CType(RalnoLix.AnnoCreateCustomMenu(), Integer)
        If m_iCustomMenu = 0 Then
            MessageBox.Show("Error creating custom pop-up menu. Error: " + Convert.ToString(RalnoLix.GetLastAnnoError()), "Annotation Sample", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim frmAddCustMenu As New FormAddCustomMenu
        Dim ret As DialogResult = DialogResult.Cancel
        Do
            ret = frmAddCustMenu.ShowDialog()
            If ret = DialogResult.Cancel Then Exit Do 'Cancel pressed

            If Not RalnoLix.AnnoAddCustomMenuItem(m_iCustomMenu, frmAddCustMenu.m_szMenuItemText, Not frmAddCustMenu.m_bDisabled, frmAddCustMenu.m_bChecked, frmAddCustMenu.m_iReturnValue) Then
                MessageBox.Show("Error adding custom pop-up menu item. Error: " + Convert.ToString(RalnoLix.GetLastAnnoError()), "Annotation Sample", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Leaving here keeps the handle and any items added so far, skipping the
                ' empty-menu cleanup below.
                Exit Sub
            End If
        Loop While (ret = DialogResult.Yes) 'Yes pressed

        ' A menu left with no items is deleted and the handle reset to 0, so mouse-down goes back
        ' to the default OnMouseDown path.
        If m_iCustomMenu > 0 And RalnoLix.AnnoGetMenuItemsCount(m_iCustomMenu) = 0 Then
            RalnoLix.AnnoDeleteCustomMenu(m_iCustomMenu)
            m_iCustomMenu = 0
        End If

    End Sub
    ''' <summary>
    ''' Deletes the menu only when a handle exists, and zeroes it so that later mouse-downs stop
    ''' using it.
    ''' </summary>
    Public Sub DeleteCustomMenu()
        If (m_iCustomMenu <> 0) Then
            RalnoLix.AnnoDeleteCustomMenu(m_iCustomMenu)
            m_iCustomMenu = 0
        End If
    End Sub

    ''' <summary>
    ''' Copies every item into the form, then applies the edited check, enable, return-value and
    ''' name settings to the single item the form reports as selected.
    ''' </summary>
    Public Sub ModifyCustomMenu()
        Dim frmMod As New FormModifyCustomMenu
        Dim ItemCount As Integer
        ItemCount = RalnoLix.AnnoGetMenuItemsCount(m_iCustomMenu)
        ' Returns without showing the form when the count is 0 or negative.
        If ItemCount <= 0 Then Exit Sub
        ' ReDim uses an upper bound, so 3 items give slots 0 to 3. The loop fills 0 to 2, while
        ' m_iItemsCount tells the form the real count.
        ReDim Preserve frmMod.m_Items(ItemCount)
        frmMod.m_iItemsCount = ItemCount
        Dim i As Integer
        For i = 0 To ItemCount - 1
            frmMod.m_Items(i).ReturnValue = RalnoLix.AnnoGetMenuItemReturnValue(m_iCustomMenu, i)
            frmMod.m_Items(i).Checked = RalnoLix.AnnoIsMenuItemChecked(m_iCustomMenu, i)
            frmMod.m_Items(i).Enabled = RalnoLix.AnnoIsMenuItemEnabled(m_iCustomMenu, i)
            frmMod.m_Items(i).MenuItemName = RalnoLix.AnnoGetMenuItemName(m_iCustomMenu, i)
        Next

        ' Each setter is tried independently, so one failure is reported without stopping the
        ' remaining updates.
        If frmMod.ShowDialog() = DialogResult.OK Then
            If Not RalnoLix.AnnoCheckMenuItem(m_iCustomMenu, frmMod.m_iSelectedItem, frmMod.m_bChecked) Then
                MessageBox.Show("Error setting check state of the menu item. Error: " + Convert.ToString(RalnoLix.GetLastAnnoError()), "Annotation Sample", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If Not RalnoLix.AnnoEnableMenuItem(m_iCustomMenu, frmMod.m_iSelectedItem, Not frmMod.m_bDisabled) Then
                MessageBox.Show("Error setting enable state of the menu item. Error: " + Convert.ToString(RalnoLix.GetLastAnnoError()), "Annotation Sample", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If Not RalnoLix.AnnoSetMenuItemReturnValue(m_iCustomMenu, frmMod.m_iSelectedItem, frmMod.m_iReturnValue) Then
                MessageBox.Show("Error setting enable state of the menu item. Error: " + Convert.ToString(RalnoLix.GetLastAnnoError()), "Annotation Sample", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If Not RalnoLix.AnnoSetMenuItemName(m_iCustomMenu, frmMod.m_iSelectedItem, frmMod.m_szMenuItemText) Then
                MessageBox.Show("Error setting enable state of the menu item. Error: " + Convert.ToString(RalnoLix.GetLastAnnoError()), "Annotation Sample", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

End Class
