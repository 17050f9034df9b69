Partial Public Class FormLineWidth
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero-based list index, not points: 0 is "1 point", 9 is "10 point".
    ''' </summary>
    Public wwidth As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub buttonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click

        ' Becomes -1 if no item is selected.
        wwidth = listBox.SelectedIndex
        Me.Close()

    End Sub

    Private Sub FormLineWidth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        listBox.SelectedIndex = wwidth
    End Sub
End Class
