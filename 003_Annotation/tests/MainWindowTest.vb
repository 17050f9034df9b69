Imports System.Reflection

''' <summary>
''' The main window as the program starts it, and a user's hands on it: menus, the mouse and keys
''' on a view's display, answers to the dialogs it shows.
''' </summary>
Public MustInherit Class MainWindowTest
    Implements IDisposable

    Protected ReadOnly mainWin As New Form1
    Protected ReadOnly red As Integer = Color.FromArgb(255, 0, 0).ToArgb()
    Protected ReadOnly blue As Integer = Color.FromArgb(0, 0, 255).ToArgb()
    Protected ReadOnly black As Integer = Color.Black.ToArgb()
    Protected ReadOnly white As Integer = Color.White.ToArgb()
    Protected ReadOnly dataDir As String = Path.Combine(Path.GetDirectoryName(GetType(MainWindowTest).Assembly.Location), "data")

    Public Sub New()
        mainWin.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each view As AnnoView In mainWin.MdiChildren
            view.GetDocument().isDirty = False
            view.RalnoLix.AnnoUISetChange(False)
        Next
        mainWin.Close()
        mainWin.Dispose()
    End Sub

    Protected Function Open(ByVal name As String) As AnnoView
        mainWin.OpenFile(Path.Combine(dataDir, name))
        Return mainWin.ActiveMdiChild
    End Function

    ''' <summary>
    ''' Once a modal form whose type name holds typeName is shown, hands it to the action, as a
    ''' user reads or fills it, and ends it with the given result.
    ''' </summary>
    Protected Sub WhenShown(ByVal typeName As String, ByVal action As Action(Of Form), ByVal answer As DialogResult)
        Dim timer As New Timer
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms
                                       If box.GetType().Name.Contains(typeName) And box.Visible And Not box.Modal.Equals(False) Then
                                           timer.Stop()
                                           action(box)
                                           If answer <> DialogResult.None Then box.DialogResult = answer
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' The common dialog (file, colour, font) whose form is shown, to fill in as a user would.
    ''' </summary>
    Protected Function CommonDialogOf(ByVal box As Form) As CommonDialog
        Return box.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
    End Function

    ''' <summary>
    ''' Types the name into the next file dialog, after picking the file type when one is given, and
    ''' presses its Open or Save button.
    ''' </summary>
    Protected Sub ChooseFile(ByVal fileName As String, Optional ByVal fileType As String = Nothing)
        WhenShown("DialogForm", Sub(box)
                                    If fileType IsNot Nothing Then box.Controls.OfType(Of ComboBox)().First(Function(c) c.Items.Contains(fileType)).SelectedItem = fileType
                                    box.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = fileName
                                    CType(box.AcceptButton, Button).PerformClick()
                                End Sub, DialogResult.None)
    End Sub

    ''' <summary>
    ''' Sends a mouse event of the window system to the view's display (client coordinates).
    ''' </summary>
    Protected Sub Mouse(ByVal view As AnnoView, ByVal what As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        Dim handler As MethodInfo = GetType(Control).GetMethod("On" & what, BindingFlags.NonPublic Or BindingFlags.Instance)
        If what = "DoubleClick" Then
            handler.Invoke(view.BiDisp, New Object() {EventArgs.Empty})
        Else
            handler.Invoke(view.BiDisp, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
        End If
    End Sub

    Protected Sub Click(ByVal view As AnnoView, ByVal x As Integer, ByVal y As Integer)
        Mouse(view, "MouseDown", MouseButtons.Left, x, y)
        Mouse(view, "MouseUp", MouseButtons.Left, x, y)
    End Sub

    Protected Sub ClickButton(ByVal bar As ToolBar, ByVal button As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, New Object() {New ToolBarButtonClickEventArgs(button)})
    End Sub

    Protected Sub Drag(ByVal view As AnnoView, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(view, "MouseDown", MouseButtons.Left, x1, y1)
        Mouse(view, "MouseMove", MouseButtons.Left, (x1 + x2) \ 2, (y1 + y2) \ 2)
        Mouse(view, "MouseMove", MouseButtons.Left, x2, y2)
        Mouse(view, "MouseUp", MouseButtons.Left, x2, y2)
    End Sub

    Protected Sub Type(ByVal view As AnnoView, ByVal text As String)
        Dim handler As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each c As Char In text
            handler.Invoke(view.BiDisp, New Object() {New KeyPressEventArgs(c)})
        Next
    End Sub

    ''' <summary>
    ''' What the display shows now.
    ''' </summary>
    Protected Function Shown(ByVal view As AnnoView) As Bitmap
        Dim picture As New Bitmap(view.BiDisp.Width, view.BiDisp.Height)
        view.BiDisp.DrawToBitmap(picture, New Rectangle(0, 0, picture.Width, picture.Height))
        Return picture
    End Function

    ''' <summary>
    ''' Pixels of the colour in the area; Nothing counts every pixel that is not white (text is
    ''' drawn smoothed).
    ''' </summary>
    Protected Function CountOf(ByVal picture As Bitmap, ByVal argb As Integer?, ByVal area As Rectangle) As Integer
        Dim n As Integer = 0
        For x As Integer = area.Left To area.Right - 1
            For y As Integer = area.Top To area.Bottom - 1
                Dim pixel As Integer = picture.GetPixel(x, y).ToArgb()
                If If(argb.HasValue, pixel = argb.Value, pixel <> white) Then n += 1
            Next
        Next
        Return n
    End Function

End Class
