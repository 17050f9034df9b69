Partial Class FormModifyCustomMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents listItems As System.Windows.Forms.ListBox
    Friend WithEvents labelName As System.Windows.Forms.Label
    Friend WithEvents textName As System.Windows.Forms.TextBox
    Friend WithEvents labelReturnValue As System.Windows.Forms.Label
    Friend WithEvents numReturnValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents checkDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents checkChecked As System.Windows.Forms.CheckBox
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents buttonCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.listItems = New System.Windows.Forms.ListBox()
        Me.labelName = New System.Windows.Forms.Label()
        Me.textName = New System.Windows.Forms.TextBox()
        Me.labelReturnValue = New System.Windows.Forms.Label()
        Me.numReturnValue = New System.Windows.Forms.NumericUpDown()
        Me.checkDisabled = New System.Windows.Forms.CheckBox()
        Me.checkChecked = New System.Windows.Forms.CheckBox()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.listItems.Location = New System.Drawing.Point(8, 8)
        Me.listItems.Size = New System.Drawing.Size(256, 82)
        Me.labelName.Location = New System.Drawing.Point(8, 104)
        Me.labelName.Size = New System.Drawing.Size(90, 16)
        Me.labelName.Text = "Item text:"
        Me.textName.Location = New System.Drawing.Point(104, 100)
        Me.textName.Size = New System.Drawing.Size(160, 20)
        Me.labelReturnValue.Location = New System.Drawing.Point(8, 132)
        Me.labelReturnValue.Size = New System.Drawing.Size(90, 16)
        Me.labelReturnValue.Text = "Return value:"
        Me.numReturnValue.Location = New System.Drawing.Point(104, 128)
        Me.numReturnValue.Maximum = 100000
        Me.numReturnValue.Size = New System.Drawing.Size(80, 20)
        Me.checkDisabled.Location = New System.Drawing.Point(8, 156)
        Me.checkDisabled.Size = New System.Drawing.Size(90, 20)
        Me.checkDisabled.Text = "Disabled"
        Me.checkChecked.Location = New System.Drawing.Point(104, 156)
        Me.checkChecked.Size = New System.Drawing.Size(90, 20)
        Me.checkChecked.Text = "Checked"
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.Location = New System.Drawing.Point(96, 188)
        Me.buttonOK.Text = "&OK"
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(184, 188)
        Me.buttonCancel.Text = "Cancel"
        Me.AcceptButton = Me.buttonOK
        Me.CancelButton = Me.buttonCancel
        Me.ClientSize = New System.Drawing.Size(272, 220)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.listItems, Me.labelName, Me.textName, Me.labelReturnValue, Me.numReturnValue, Me.checkDisabled, Me.checkChecked, Me.buttonOK, Me.buttonCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormModifyCustomMenu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modify Custom Menu"
        Me.ResumeLayout(False)
    End Sub

End Class
