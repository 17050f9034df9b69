''' <summary>
''' Shows the items of a custom pop-up menu above the fields of FormAddCustomMenu; the item chosen
''' in the list is edited, and on OK its settings are left in m_iSelectedItem, m_szMenuItemText,
''' m_bDisabled, m_bChecked and m_iReturnValue.
''' </summary>
Public Class FormModifyCustomMenu
    Inherits FormAddCustomMenu

    ''' <summary>
    ''' One entry of the menu being edited. Enabled is stored here the other way round from the
    ''' inherited Disabled check box, so the load and the OK path each invert it.
    ''' </summary>
    Public Structure CustomMenuItem
        Public ReturnValue As Integer
        Public Checked As Boolean
        Public Enabled As Boolean
        Public MenuItemName As String
    End Structure

    ''' <summary>
    ''' The caller fills m_Items and m_iItemsCount before showing the form. The position of an item
    ''' in the list box is also its index in m_Items.
    ''' </summary>
    Public m_Items() As CustomMenuItem
    Public m_iItemsCount As Integer
    Public m_iSelectedItem As Integer
    Friend WithEvents listItems As New System.Windows.Forms.ListBox

    Public Sub New()
        MyBase.New()
        Dim field As Control
        ' Every inherited control moves down 96 pixels. That frees the top strip for the list,
        ' which sits at top 8 and is 82 high and so ends at 90.
        For Each field In Controls
            field.Top += 96
        Next
        listItems.Location = New System.Drawing.Point(8, 8)
        listItems.Size = New System.Drawing.Size(256, 82)
        Controls.Add(listItems)
        ' Each edit changes one existing item, so the Add Next path of the base form is hidden.
        buttonNext.Visible = False
        ClientSize = New System.Drawing.Size(272, 224)
        Name = "FormModifyCustomMenu"
        Text = "Modify Custom Menu"
    End Sub

    Private Sub FormModifyCustomMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        listItems.Items.Clear()
        For i = 0 To m_iItemsCount - 1
            listItems.Items.Add(m_Items(i).MenuItemName)
        Next
        ' Setting index 0 raises SelectedIndexChanged, which loads the first item into the fields
        ' before the form shows. This needs at least one item.
        listItems.SelectedIndex = 0
    End Sub

    Private Sub listItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listItems.SelectedIndexChanged
        Dim item As CustomMenuItem = m_Items(listItems.SelectedIndex)
        textName.Text = item.MenuItemName
        ' NumericUpDown.Value rejects values outside Minimum..Maximum, so the stored value is
        ' clamped first. For example, 500 with a Maximum of 100 shows as 100.
        numReturnValue.Value = Math.Max(Math.Min(item.ReturnValue, numReturnValue.Maximum), numReturnValue.Minimum)
        checkDisabled.Checked = Not item.Enabled
        checkChecked.Checked = item.Checked
        ' After OK, the caller reads this index to know which item the fields belong to.
        m_iSelectedItem = listItems.SelectedIndex
    End Sub

End Class
