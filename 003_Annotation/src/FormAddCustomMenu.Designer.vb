Partial Class FormAddCustomMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents labelName As System.Windows.Forms.Label
    Friend WithEvents textName As System.Windows.Forms.TextBox
    Friend WithEvents labelReturnValue As System.Windows.Forms.Label
    Friend WithEvents numReturnValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents checkDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents checkChecked As System.Windows.Forms.CheckBox
    Friend WithEvents buttonNext As System.Windows.Forms.Button
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents buttonCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.labelName = New System.Windows.Forms.Label()
        Me.textName = New System.Windows.Forms.TextBox()
        Me.labelReturnValue = New System.Windows.Forms.Label()
        Me.numReturnValue = New System.Windows.Forms.NumericUpDown()
        Me.checkDisabled = New System.Windows.Forms.CheckBox()
        Me.checkChecked = New System.Windows.Forms.CheckBox()
        Me.buttonNext = New System.Windows.Forms.Button()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.labelName.Location = New System.Drawing.Point(8, 12)
        Me.labelName.Size = New System.Drawing.Size(90, 16)
        Me.labelName.Text = "Item text:"
        Me.textName.Location = New System.Drawing.Point(104, 8)
        Me.textName.Size = New System.Drawing.Size(160, 20)
        Me.labelReturnValue.Location = New System.Drawing.Point(8, 40)
        Me.labelReturnValue.Size = New System.Drawing.Size(90, 16)
        Me.labelReturnValue.Text = "Return value:"
        Me.numReturnValue.Location = New System.Drawing.Point(104, 36)
        Me.numReturnValue.Maximum = 100000
        Me.numReturnValue.Value = 1
        Me.numReturnValue.Size = New System.Drawing.Size(80, 20)
        Me.checkDisabled.Location = New System.Drawing.Point(8, 64)
        Me.checkDisabled.Size = New System.Drawing.Size(90, 20)
        Me.checkDisabled.Text = "Disabled"
        Me.checkChecked.Location = New System.Drawing.Point(104, 64)
        Me.checkChecked.Size = New System.Drawing.Size(90, 20)
        Me.checkChecked.Text = "Checked"
        Me.buttonNext.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.buttonNext.Location = New System.Drawing.Point(8, 96)
        Me.buttonNext.Text = "Add &Next"
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.Location = New System.Drawing.Point(96, 96)
        Me.buttonOK.Text = "&OK"
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(184, 96)
        Me.buttonCancel.Text = "Cancel"
        Me.AcceptButton = Me.buttonOK
        Me.CancelButton = Me.buttonCancel
        Me.ClientSize = New System.Drawing.Size(272, 128)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.labelName, Me.textName, Me.labelReturnValue, Me.numReturnValue, Me.checkDisabled, Me.checkChecked, Me.buttonNext, Me.buttonOK, Me.buttonCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAddCustomMenu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Custom Menu Item"
        Me.ResumeLayout(False)
    End Sub

End Class
