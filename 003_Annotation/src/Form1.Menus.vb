Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Document menus and buttons are enabled while a view is open; with none, the second View
    ''' menu (toolbars only) stands in for the full one.
    ''' </summary>
    Public Sub UpdateMenu()
        ' Any open view counts. Which view is active does not matter here.
        SetDocumentItems(Me.MdiChildren.Length > 0)
    End Sub

    Public Sub DisableItems()
        ' This puts the menus in the no-view state, whatever MdiChildren holds.
        SetDocumentItems(False)
    End Sub

    Private Sub SetDocumentItems(ByVal bOpen As Boolean)
        ' The two View menus swap: MenuViewImage shows while a view is open, and MenuView shows
        ' when none is.
        MenuViewImage.Visible = bOpen
        MenuView.Visible = Not bOpen
        MenuItemEdit.Enabled = bOpen
        MenuImage.Enabled = bOpen
        MenuAnnotation.Enabled = bOpen
        MenuClose.Enabled = bOpen
        MenuSave.Enabled = bOpen
        MenuSaveAs.Enabled = bOpen
        MenuPrint.Enabled = bOpen
        MenuCascade.Enabled = bOpen
        MenuTile.Enabled = bOpen
        Dim button As ToolBarButton
        For Each button In ToolBar.Buttons
            ' Open, About and Exit stay usable with no view. Every other main toolbar button
            ' follows bOpen.
            If Not button Is openButton And Not button Is AboutButton And Not button Is ExitButton Then
                button.Enabled = bOpen
            End If
        Next
        ' Only the open case touches the annotation toolbar and the colour, width and line type
        ' menus; with no view they keep their state while MenuAnnotation is disabled. Both Update
        ' calls exit when there is no active view.
        If bOpen Then
            For Each button In AnnoToolBar.Buttons
                button.Enabled = True
            Next
            MenuAColor.Enabled = True
            MenuALineWidth.Enabled = True
            MenuALineType.Enabled = True
            UpdateColorMenu()
            UpdateObjectMenu()
        End If
    End Sub

    Private Function ColorButtons() As ToolBarButton()
        ' The buttons are in the same order as ColorItems, so one index picks both the item and
        ' the button of a colour.
        Return New ToolBarButton() {ABlackButton, ADarkGrayButton, ABlueButton, ARedButton, APurpleButton, AGreenButton, ACyanButton, AYellowButton, ALightGrayButton, AWhiteButton}
    End Function

    ''' <summary>
    ''' The object tools, colour, line width and line type need an image to annotate.
    ''' </summary>
    Public Sub DisableAnno()
        Dim button As ToolBarButton
        For Each button In AnnoToolBar.Buttons
            ' Colour buttons are skipped here; DisableColorButtons disables them separately.
            If Array.IndexOf(ColorButtons(), button) < 0 Then button.Enabled = False
        Next
        MenuAColor.Enabled = False
        MenuALineWidth.Enabled = False
        MenuALineType.Enabled = False
    End Sub

    Public Sub DisableColorButtons()
        Dim button As ToolBarButton
        For Each button In ColorButtons()
            button.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Checks the colour the engine reports (SyneVel.Color order) in the menu and on the toolbar.
    ''' </summary>
    Public Sub UpdateColorMenu()
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim items() As MenuItem = ColorItems()
        Dim buttons() As ToolBarButton = ColorButtons()
        ' The engine's colour number is compared with each index. A number outside 0 to 9 leaves
        ' every item unchecked and every button released.
        Dim iColor As Integer = view.RalnoLix.AnnoUIGetColor()
        Dim i As Integer
        For i = 0 To items.Length - 1
            items(i).Checked = (i = iColor)
            buttons(i).Pushed = (i = iColor)
        Next
    End Sub

    ''' <summary>
    ''' Checks the object kind the engine will draw next (0 is Select, the rest SyneVel.ObjectType).
    ''' </summary>
    Public Sub UpdateObjectMenu()
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim items() As MenuItem = ObjectItems()
        ' The array is parallel to ObjectItems, with fourteen entries. The rubber stamp at index
        ' 12 has no toolbar button, so that slot is Nothing and is skipped below.
        Dim buttons() As ToolBarButton = {ASelectButton, AWhiteoutButton, ANoteButton, AStampButton, AHighlightButton, ALineButton, ARectButton, AEllipseButton, ARoundRectButton, ATextButton, AFreehandButton, AMetaButton, Nothing, AVoiceButton}
        Dim iType As Integer = view.RalnoLix.AnnoUIGetType()
        Dim i As Integer
        For i = 0 To items.Length - 1
            items(i).Checked = (i = iType)
            If Not buttons(i) Is Nothing Then buttons(i).Pushed = (i = iType)
        Next
    End Sub

    ''' <summary>
    ''' Under Mono a maximized view shows a copy of the main menu, with the view's icon in front,
    ''' and a click there hands on the copy's item: this is the item of MainMenu1 that it copies.
    ''' </summary>
    Private Function MainMenuItem(ByVal item As MenuItem) As MenuItem
        ' An item of MainMenu1 itself comes back unchanged, which ends the recursion.
        If item.GetMainMenu() Is MainMenu1 Then Return item
        ' For a nested item, its parent is mapped first and the item at the same index is taken
        ' there. This relies on the copy having MainMenu1's layout below the top level.
        If TypeOf item.Parent Is MenuItem Then Return MainMenuItem(item.Parent).MenuItems(item.Index)
        ' For a top-level item of the copy, the view's icon fills slot 0, so the copy's item at
        ' index 3 is MainMenu1's item at index 2.
        Return MainMenu1.MenuItems(item.Index - 1)
    End Function

    ''' <summary>
    ''' An opening menu, the copy's too, shows the checks and states of MainMenu1's items.
    ''' </summary>
    Private Sub Menu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFile.Popup, MenuItemEdit.Popup, MenuViewImage.Popup, MenuImage.Popup, MenuAnnotation.Popup
        ' For a menu of MainMenu1, both arguments are the same object, so each state is copied
        ' onto itself. For the copy's menu, its items take the checks and enabled states kept on
        ' MainMenu1.
        ShowItemStates(sender, MainMenuItem(sender))
    End Sub

    Private Sub ShowItemStates(ByVal copy As MenuItem, ByVal item As MenuItem)
        Dim i As Integer
        For i = 0 To item.MenuItems.Count - 1
            copy.MenuItems(i).Checked = item.MenuItems(i).Checked
            copy.MenuItems(i).Enabled = item.MenuItems(i).Enabled
            ' The recursion covers submenus to any depth. At each level, the copy needs at least
            ' as many items as MainMenu1's menu.
            ShowItemStates(copy.MenuItems(i), item.MenuItems(i))
        Next
    End Sub

    Public Sub SetUserMode(ByVal mode As Short)
        ' The mode is kept in UsrAnnoMode, so a view activated later gets it too through
        ' Form1_MdiChildActivate.
        UsrAnnoMode = mode
        Dim view As AnnoView = ActiveMdiChild
        ' With no view open, only the stored mode and the two checks change.
        If Not view Is Nothing Then view.RalnoLix.AnnoUISetUserMode(mode)
        MenuAUDesign.Checked = (mode = SyneVel.UserModes.mDesign)
        MenuAURun.Checked = (mode = SyneVel.UserModes.mRun)
    End Sub

    ''' <summary>
    ''' Saves the annotation of the active view to an .ann file the user picks.
    ''' </summary>
    Public Sub AnnoSave()
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim fileName As String = AnnotationFile(New SaveFileDialog)
        If fileName Is Nothing Then Exit Sub
        If Not view.RalnoLix.AnnoSaveToFile(fileName) Then
            MessageBox.Show("Error saving annotation.", "Annotation", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' The .ann file the user picks in the dialog, or Nothing on cancel.
    ''' </summary>
    Private Function AnnotationFile(ByVal dlg As FileDialog) As String
        ' Either an open or a save dialog works here, since both are FileDialogs. Only .ann files
        ' are listed, and a name typed without an extension gets .ann.
        dlg.Filter = "Annotation Files (*.ann)|*.ann"
        dlg.DefaultExt = ".ann"
        If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        Return Nothing
    End Function

    Public Sub OpenFile(ByVal fileName As String)
        Dim doc As New AnnoDoc(Me)
        documentCount = documentCount + 1
        doc.OpenDocument(fileName)
        ' UpdateMenu runs after OpenDocument, so it counts whatever views that call added.
        UpdateMenu()
    End Sub

    Private Sub MenuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpen.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Image Files (*.tif;*.tiff;*.bmp;*.cal)|*.tif;*.tiff;*.bmp;*.cal|All Files (*.*)|*.*"
        If dlg.ShowDialog() = DialogResult.OK Then
            OpenFile(dlg.FileName)
        End If
    End Sub

    Private Sub MenuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuClose.Click
        If Not ActiveMdiChild Is Nothing Then ActiveMdiChild.Close()
    End Sub

    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSave.Click
        Dim view As AnnoView = ActiveMdiChild
        ' The view is saved over its document's own file name, in the image type the view keeps.
        If Not view Is Nothing Then view.SaveAs(view.GetDocument().szFileName, view.m_ImageType)
    End Sub

    Private Sub MenuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAs.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim dlg As New SaveFileDialog
        ' FilterIndex is 1-based, so the type passed to SaveAs follows the filter order: 1 for
        ' TIFF, 2 for bitmap and 3 for CALS.
        dlg.Filter = "Tiff Files (*.tif)|*.tif|Bitmap Files (*.bmp)|*.bmp|CALS Files (*.cal)|*.cal"
        dlg.DefaultExt = ".tif"
        If dlg.ShowDialog() = DialogResult.OK Then
            view.SaveAs(dlg.FileName, dlg.FilterIndex)
        End If
    End Sub

    Private Sub MenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        Me.Close()
    End Sub

    Private Sub MenuVPageNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVPageNext.Click
        Dim view As AnnoView = ActiveMdiChild
        ' The page index passed is one past the view's current image; Prev below passes one before
        ' it.
        If Not view Is Nothing Then view.GetDocument().LoadPage(view.m_nCurrentImage + 1)
    End Sub

    Private Sub MenuVPagePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVPagePrev.Click
        Dim view As AnnoView = ActiveMdiChild
        If Not view Is Nothing Then view.GetDocument().LoadPage(view.m_nCurrentImage - 1)
    End Sub

    Private Sub MenuVDimension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVDimension.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        Dim info As New FormInfo
        info.pparent = Me
        info.ShowDialog()
    End Sub

    Private Sub MenuCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCascade.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub MenuTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTile.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub MenuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAbout.Click
        MessageBox.Show(Me.Text & ControlChars.CrLf & "Image annotation: TIFF, bitmap and CALS images.", "About Annotation", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub MenuPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPrinterSetup.Click
        Dim dlg As New PrintDialog
        dlg.PrinterSettings = New PrinterSettings
        ' An empty PrinterName means none has been picked yet, so the dialog keeps the default
        ' printer of a new PrinterSettings.
        If PrinterName <> "" Then dlg.PrinterSettings.PrinterName = PrinterName
        If dlg.ShowDialog() = DialogResult.OK Then PrinterName = dlg.PrinterSettings.PrinterName
    End Sub

    ''' <summary>
    ''' Prints the image of the active view with its annotation, fitted to the page, on the printer
    ''' chosen in Printer Setup (or the default one).
    ''' </summary>
    Private Sub MenuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPrint.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        Dim document As New PrintDocument
        document.DocumentName = view.GetDocument().szFileName
        If PrinterName <> "" Then document.PrinterSettings.PrinterName = PrinterName
        ' Print raises PrintPage. The handler never sets HasMorePages, so exactly one page is
        ' printed.
        AddHandler document.PrintPage, AddressOf Document_PrintPage
        printDialog.Document = document
        ' Printing starts only if the print dialog returns OK.
        If printDialog.ShowDialog() = DialogResult.OK Then document.Print()
    End Sub

    Private Sub Document_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim view As AnnoView = ActiveMdiChild
        ' The active view is looked up again when the page prints, and its image is drawn into the
        ' page's margin bounds.
        view.BiDisp.DrawImageTo(e.Graphics, e.MarginBounds)
    End Sub

    ''' <summary>
    ''' Each main toolbar button does what its menu item does.
    ''' </summary>
    Private Sub ToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        ' The two arrays are parallel, with 22 entries each. ShowDPIButton sits next to
        ' ShowNormalButton here, an order that differs from ViewModeItems but matters only within
        ' this pair. A button not listed does nothing.
        Dim buttons() As ToolBarButton = {openButton, saveButton, printButton, ShowNormalButton, ShowDPIButton, ShowWidthButton, ShowWindowButton, ShowCenterButton, ZoomInButton, ZoomoutButton, ZoomButton, MagnifyButton, PageNextButton, PagePrevButton, Rotate90Button, Rotate270Button, FlipHorButton, FlipVertButton, InvertButton, DimensionButton, AboutButton, ExitButton}
        Dim items() As MenuItem = {MenuOpen, MenuSave, MenuPrint, MenuVNormal, MenuVScaleDPI, MenuVFittoWidth, MenuVFittoWindow, MenuVCenter, MenuVZoomIn, MenuVZoomOut, MenuVZoom, MenuVMagnify, MenuVPageNext, MenuVPagePrev, MenuIR90, MenuIR270, MenuIFHoriz, MenuIFVert, MenuIInvert, MenuVDimension, MenuAbout, MenuExit}
        Dim i As Integer = Array.IndexOf(buttons, e.Button)
        If i >= 0 Then items(i).PerformClick()
    End Sub

End Class
