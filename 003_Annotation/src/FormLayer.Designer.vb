Partial Class FormLayer
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormLayer))
        Me.Viewable = New System.Windows.Forms.TextBox()
        Me.Active = New System.Windows.Forms.TextBox()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Viewable
        '
        Me.Viewable.Location = New System.Drawing.Point(104, 40)
        Me.Viewable.MaxLength = 10
        Me.Viewable.Name = "Viewable"
        Me.Viewable.TabIndex = 9
        Me.Viewable.Text = "textBox2"
        '
        'Active
        '
        Me.Active.Location = New System.Drawing.Point(104, 8)
        Me.Active.MaxLength = 5
        Me.Active.Name = "Active"
        Me.Active.TabIndex = 8
        Me.Active.Text = "textBox1"
        '
        'buttonCancel
        '
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(120, 80)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.TabIndex = 10
        Me.buttonCancel.Text = "&Cancel"
        '
        'buttonOK
        '
        Me.buttonOK.Location = New System.Drawing.Point(24, 80)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.TabIndex = 6
        Me.buttonOK.Text = "&OK"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(8, 40)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(88, 16)
        Me.label2.TabIndex = 7
        Me.label2.Text = "Viewable Layer:"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(8, 8)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(72, 16)
        Me.label1.TabIndex = 5
        Me.label1.Text = "Active Layer:"
        '
        'FormLayer
        '
        Me.AcceptButton = Me.buttonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.buttonCancel
        Me.ClientSize = New System.Drawing.Size(210, 111)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Viewable, Me.Active, Me.buttonCancel, Me.buttonOK, Me.label2, Me.label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLayer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Layers"
        Me.ResumeLayout(False)

    End Sub

#End Region
    Friend WithEvents Viewable As System.Windows.Forms.TextBox
    Friend WithEvents Active As System.Windows.Forms.TextBox
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
End Class
