''' <summary>
''' Asks for one custom pop-up menu item. Add Next closes with Yes, so CreateCustomMenu shows the
''' dialog again; OK closes with OK; Cancel adds nothing.
''' </summary>
Partial Public Class FormAddCustomMenu
    Inherits System.Windows.Forms.Form

    Public m_szMenuItemText As String
    Public m_bDisabled As Boolean
    Public m_bChecked As Boolean
    Public m_iReturnValue As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub buttonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonNext.Click, buttonOK.Click
        m_szMenuItemText = textName.Text
        m_bDisabled = checkDisabled.Checked
        m_bChecked = checkChecked.Checked
        ' Under Mono, Value can miss a number typed just after the box took the last one, so the number
        ' is read from the text the box shows; Value stands only when that text is no whole number.
        If Not Integer.TryParse(numReturnValue.Text, m_iReturnValue) Then m_iReturnValue = CType(numReturnValue.Value, Integer)
        textName.Text = ""
    End Sub

End Class
