Partial Class FormLineWidth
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormLineWidth))
        Me.listBox = New System.Windows.Forms.ListBox()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'listBox
        '
        Me.listBox.Items.AddRange(New Object() {"1 point", "2 point", "3 point", "4 point", "5 point", "6 point", "7 point", "8 point", "9 point", "10 point"})
        Me.listBox.Location = New System.Drawing.Point(8, 8)
        Me.listBox.Name = "listBox"
        Me.listBox.Size = New System.Drawing.Size(72, 108)
        Me.listBox.TabIndex = 4
        '
        'buttonOK
        '
        Me.buttonOK.Location = New System.Drawing.Point(96, 48)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.TabIndex = 3
        Me.buttonOK.Text = "&OK"
        '
        'FormLineWidth
        '
        Me.AcceptButton = Me.buttonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(178, 127)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.listBox, Me.buttonOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLineWidth"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Line Width"
        Me.ResumeLayout(False)

    End Sub

#End Region
    Friend WithEvents listBox As System.Windows.Forms.ListBox
    Friend WithEvents buttonOK As System.Windows.Forms.Button
End Class
