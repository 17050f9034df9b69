Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The View and Image menus: each handler works on the display of the active view; when the
    ''' image's geometry changes, the annotation follows it.
    ''' </summary>
    Private Sub MenuViewMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVNormal.Click, MenuVFittoWindow.Click, MenuVFittoWidth.Click, MenuVScaleDPI.Click, MenuVCenter.Click
        ' The copied menu's item is mapped so that Array.IndexOf can find it in ViewModeItems.
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The item's index becomes the display's ViewMode: 0 normal, 1 fit to window, 2 fit to
        ' width, 3 scale by DPI, 4 center.
        view.BiDisp.ViewMode = Array.IndexOf(ViewModeItems(), sender)
        ShowViewChecks(view)
        ' Recalc makes the annotation be placed again for the new scale at the next repaint.
        view.RalnoLix.AnnoUISetRecalc(True)
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    Private Function ViewModeItems() As MenuItem()
        Return New MenuItem() {MenuVNormal, MenuVFittoWindow, MenuVFittoWidth, MenuVScaleDPI, MenuVCenter}
    End Function

    ''' <summary>
    ''' The View menu and the toolbar show the view mode, zoom, magnify and rulers of the view.
    ''' </summary>
    Private Sub ShowViewChecks(ByVal view As AnnoView)
        Dim items() As MenuItem = ViewModeItems()
        ' The buttons are in ViewModeItems order, not the main toolbar's, so index i here always
        ' means ViewMode i.
        Dim buttons() As ToolBarButton = {ShowNormalButton, ShowWindowButton, ShowWidthButton, ShowDPIButton, ShowCenterButton}
        Dim i As Integer
        For i = 0 To items.Length - 1
            items(i).Checked = (i = view.BiDisp.ViewMode)
            buttons(i).Pushed = items(i).Checked
        Next
        ' Zoom and Magnify count as on for any nonzero value.
        MenuVZoom.Checked = view.BiDisp.Zoom <> 0
        ZoomButton.Pushed = MenuVZoom.Checked
        MenuVMagnify.Checked = view.BiDisp.Magnify <> 0
        MagnifyButton.Pushed = MenuVMagnify.Checked
        MenuVRulers.Checked = view.BiDisp.Rulers
    End Sub

    ''' <summary>
    ''' The view that becomes active takes the user mode chosen, and the menus show its state.
    ''' </summary>
    Private Sub Form1_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The stored user mode is pushed to the newly active view's engine, and that view's
        ' display state is shown on the menus and toolbar.
        SetUserMode(UsrAnnoMode)
        ShowViewChecks(view)
    End Sub

    Private Sub MenuVZoomMagnify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVZoom.Click, MenuVMagnify.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        If sender Is MenuVZoom Then
            ' The value toggles between 0 and 1; any nonzero value is switched to 0.
            If view.BiDisp.Zoom = 0 Then view.BiDisp.Zoom = 1 Else view.BiDisp.Zoom = 0
        Else
            If view.BiDisp.Magnify = 0 Then view.BiDisp.Magnify = 1 Else view.BiDisp.Magnify = 0
        End If
        ShowViewChecks(view)
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    Private Sub MenuVZoomInOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVZoomIn.Click, MenuVZoomOut.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        If sender Is MenuVZoomIn Then
            view.BiDisp.ZoomIn()
        Else
            view.BiDisp.ZoomOut()
        End If
        ' After zooming, the annotation is placed again for the new scale, as with a change of
        ' view mode.
        view.RalnoLix.AnnoUISetRecalc(True)
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    Private Sub MenuVRulers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVRulers.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        view.BiDisp.Rulers = Not view.BiDisp.Rulers
        ShowViewChecks(view)
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Both View menus show and hide the two toolbars, and both keep their check marks in step.
    ''' </summary>
    Private Sub MenuVToolBars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVToolBar.Click, MenuVToolBar1.Click, MenuVAnnoToolBar.Click, MenuVAnnoToolBar1.Click
        sender = MainMenuItem(sender)
        Dim bar As ToolBar = AnnoToolBar
        ' Each toolbar has one item in each View menu, so the bar is found from either item. All
        ' four checks are then read from Visible so both menus agree.
        If sender Is MenuVToolBar Or sender Is MenuVToolBar1 Then bar = ToolBar
        bar.Visible = Not bar.Visible
        MenuVToolBar.Checked = ToolBar.Visible
        MenuVToolBar1.Checked = ToolBar.Visible
        MenuVAnnoToolBar.Checked = AnnoToolBar.Visible
        MenuVAnnoToolBar1.Checked = AnnoToolBar.Visible
    End Sub

    Private Sub MenuImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIFHoriz.Click, MenuIFVert.Click, MenuIInvert.Click, MenuIR90.Click, MenuIR180.Click, MenuIR270.Click
        sender = MainMenuItem(sender)
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' Each geometry change is made on the image and then on the annotation, so the objects
        ' stay over the same part of the picture. Invert changes only pixels and leaves the
        ' annotation alone.
        If sender Is MenuIFHoriz Then
            view.BiDisp.FlipHorizontal()
            view.RalnoLix.AnnoUIFlipHorizontal()
        ElseIf sender Is MenuIFVert Then
            view.BiDisp.FlipVertical()
            view.RalnoLix.AnnoUIFlipVertical()
        ElseIf sender Is MenuIInvert Then
            view.BiDisp.Invert()
        ElseIf sender Is MenuIR90 Then
            view.BiDisp.Rotate(90)
            view.RalnoLix.AnnoUIRotate90()
        ElseIf sender Is MenuIR180 Then
            view.BiDisp.Rotate(180)
            view.RalnoLix.AnnoUIRotate180()
        Else
            view.BiDisp.Rotate(270)
            view.RalnoLix.AnnoUIRotate270()
        End If
        ImageChanged(view)
    End Sub

    Private Sub ImageChanged(ByVal view As AnnoView)
        view.GetDocument().isDirty = True
        ' The extent comes from the display's image size after the change, so after a quarter turn
        ' it holds the swapped width and height.
        view.RalnoLix.AnnoUISetExtent(view.BiDisp.ImageWidth, view.BiDisp.ImageHeight)
        view.RalnoLix.AnnoUISetRecalc(True)
        view.BiDisp.UpdateControl(0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' The image's last change is undone, and the annotation is moved back with a turn or flip.
    ''' </summary>
    Private Sub MenuEUImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEUImage.Click
        Dim view As AnnoView = ActiveMdiChild
        If view Is Nothing Then Exit Sub
        ' The return code selects the matching annotation step. On 0 the handler ends with no
        ' repaint; 1 and 2 repeat the same flip; 4, 5 and 6 turn the annotation 270, 180 and 90
        ' degrees. Any other nonzero code leaves the annotation as is but still goes through
        ' ImageChanged.
        Select Case view.BiDisp.UndoImage()
            Case 0
                Exit Sub
            Case 1
                view.RalnoLix.AnnoUIFlipHorizontal()
            Case 2
                view.RalnoLix.AnnoUIFlipVertical()
            Case 4
                view.RalnoLix.AnnoUIRotate270()
            Case 5
                view.RalnoLix.AnnoUIRotate180()
            Case 6
                view.RalnoLix.AnnoUIRotate90()
        End Select
        ImageChanged(view)
    End Sub

    ''' <summary>
    ''' The help is the README that ships beside the program, opened with the system's viewer.
    ''' </summary>
    Private Sub MenuOnlineHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOnlineHelp.Click
        ' The README is looked for in the folder of the running assembly.
        Dim help As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location), "README.md")
        Try
            Dim info As New ProcessStartInfo(help)
            info.UseShellExecute = True
            ' On Unix the file is handed to xdg-open, quoted so that a path with spaces stays one
            ' argument. Elsewhere the shell opens it with the viewer for its type.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                info = New ProcessStartInfo("xdg-open", """" & help & """")
                info.UseShellExecute = False
            End If
            Process.Start(info)
        Catch ex As Exception
            ' A missing file or viewer surfaces as the exception and is shown with the path,
            ' rather than ending the program.
            MessageBox.Show("No viewer could open the help file " & help & ":" & ControlChars.CrLf & ex.Message, "Annotation", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
