' Shows the file name, pixel width, pixel height and color depth of the image in the parent
' window's active MDI child, filling the labels once on load. Close only dismisses the form.
Partial Public Class FormInfo
    Inherits System.Windows.Forms.Form

    Public pparent As Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click
        Me.Close()
    End Sub

    Private Sub FormInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim annoView As AnnoView
        ' The caller must set pparent before the form loads, and the active MDI child must be an
        ' AnnoView for this assignment to work.
        annoView = pparent.ActiveMdiChild
        fileName.Text = annoView.GetDocument.szFileName
        Lwidth.Text = Convert.ToString(annoView.BiDisp.ImageWidth, 10)
        Lheight.Text = Convert.ToString(annoView.BiDisp.ImageHeight, 10)
        bit.Text = Convert.ToString(annoView.BiDisp.ColorDepth, 10)
    End Sub

End Class
