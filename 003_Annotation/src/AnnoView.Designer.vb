Partial Class AnnoView
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BiDisp As AxBIDISPLib.AxBIDisp
    Friend WithEvents RalnoLix As AxSyneVel.AxRalnoLix

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If m_iCustomMenu > 0 Then
                RalnoLix.AnnoDeleteCustomMenu(CType(m_iCustomMenu, Long))
                m_iCustomMenu = 0
            End If
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnnoView))
        Me.BiDisp = New AxBIDISPLib.AxBIDisp()
        Me.RalnoLix = New AxSyneVel.AxRalnoLix()
        CType(Me.BiDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RalnoLix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BiDisp
        '
        Me.BiDisp.Location = New System.Drawing.Point(456, 48)
        Me.BiDisp.Name = "BiDisp"
        Me.BiDisp.OcxState = CType(resources.GetObject("BiDisp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.BiDisp.Size = New System.Drawing.Size(100, 50)
        Me.BiDisp.TabIndex = 0
        '
        'RalnoLix
        '
        Me.RalnoLix.Enabled = True
        Me.RalnoLix.Location = New System.Drawing.Point(456, 136)
        Me.RalnoLix.Name = "RalnoLix"
        Me.RalnoLix.OcxState = CType(resources.GetObject("RalnoLix.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RalnoLix.Size = New System.Drawing.Size(100, 50)
        Me.RalnoLix.TabIndex = 1
        '
        'AnnoView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(712, 525)
        Me.Controls.Add(Me.RalnoLix)
        Me.Controls.Add(Me.BiDisp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AnnoView"
        Me.ShowInTaskbar = False
        Me.Text = "AnnoView"
        CType(Me.BiDisp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RalnoLix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
