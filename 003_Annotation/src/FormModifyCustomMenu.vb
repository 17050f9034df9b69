''' <summary>
''' Shows the items of a custom pop-up menu; the one selected is edited, and on OK its settings
''' are left in m_iSelectedItem, m_szMenuItemText, m_bDisabled, m_bChecked and m_iReturnValue.
''' </summary>
Partial Public Class FormModifyCustomMenu
    Inherits System.Windows.Forms.Form

    Public Structure CustomMenuItem
        Public ReturnValue As Integer
        Public Checked As Boolean
        Public Enabled As Boolean
        Public MenuItemName As String
    End Structure

    Public m_Items() As CustomMenuItem
    Public m_iItemsCount As Integer
    Public m_iSelectedItem As Integer
    Public m_szMenuItemText As String
    Public m_bDisabled As Boolean
    Public m_bChecked As Boolean
    Public m_iReturnValue As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub FormModifyCustomMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        listItems.Items.Clear()
        For i = 0 To m_iItemsCount - 1
            listItems.Items.Add(m_Items(i).MenuItemName)
        Next
        listItems.SelectedIndex = 0
    End Sub

    Private Sub listItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listItems.SelectedIndexChanged
        Dim item As CustomMenuItem = m_Items(listItems.SelectedIndex)
        textName.Text = item.MenuItemName
        numReturnValue.Value = Math.Max(Math.Min(item.ReturnValue, numReturnValue.Maximum), numReturnValue.Minimum)
        checkDisabled.Checked = Not item.Enabled
        checkChecked.Checked = item.Checked
    End Sub

    Private Sub buttonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click
        m_iSelectedItem = listItems.SelectedIndex
        m_szMenuItemText = textName.Text
        m_bDisabled = checkDisabled.Checked
        m_bChecked = checkChecked.Checked
        m_iReturnValue = CType(numReturnValue.Value, Integer)
    End Sub

End Class
