' Edits the active layer and the viewable layer of the annotation in the parent's active MDI
' child. Load fills both text boxes from the view's current settings. OK validates the boxes,
' applies the viewable setting and then the active layer, and repaints the image. pparent must be
' set before the form is shown.
Partial Public Class FormLayer
    Inherits System.Windows.Forms.Form

    Public pparent As Form1

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCancel.Click

        Me.Close()

    End Sub

    Private Sub FormLayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim AnnoView As AnnoView
        Dim nLayer As Short

        AnnoView = pparent.ActiveMdiChild
        Active.Text = Convert.ToString(AnnoView.RalnoLix.GetCurrentLayer, 10)
        nLayer = 0
        ' A positive result shows the single layer number in nLayer; any other result shows "ALL
        ' LAYERS".
        If (AnnoView.RalnoLix.GetLayers(nLayer, 1) > 0) Then
            Viewable.Text = Convert.ToString(nLayer, 10)
        Else
            Viewable.Text = "ALL LAYERS"
        End If

    End Sub

    Private Sub buttonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click

        Dim nLayer As Short
        Dim AnnoView As AnnoView


        AnnoView = pparent.ActiveMdiChild

        nLayer = 0

        ' Passing 0 as the second argument sets all layers viewable, mirroring the Load check; an
        ' empty box counts the same as "ALL LAYERS".
        If ((Viewable.Text = "ALL LAYERS") Or (Viewable.Text = "")) Then
            AnnoView.RalnoLix.SetLayers(nLayer, 0)
        Else
            Try
                ' Non-numeric text, or a value outside the Short range, throws and falls to the
                ' Catch below, so the form stays open with focus on the box.
                nLayer = Convert.ToInt16(Viewable.Text)
                If ((nLayer < 0) Or (nLayer > 32767)) Then
                    MessageBox.Show("Please enter positive integer value between 0 and 32767 or 'ALL LAYERS' to viewable layer edit box.", _
                        "Annotation Sample")
                    Viewable.Focus()
                    Exit Sub
                End If
                AnnoView.RalnoLix.SetLayers(nLayer, 1)


            Catch
                MessageBox.Show("Please enter positive integer value between 0 and 32767 or 'ALL LAYERS' to viewable layer edit box.", _
                    "Annotation Sample")
                Viewable.Focus()
                Exit Sub
            End Try
        End If

        ' The viewable setting is applied before this box is checked, so a bad active value leaves
        ' the new viewable setting in place and keeps the form open.
        Try
            nLayer = Convert.ToInt16(Active.Text)
            If ((nLayer < 0) Or (nLayer > 32767)) Then
                MessageBox.Show("Please enter positive integer value between 0 and 32767 to active layer edit box.", _
                    "Annotation Sample")
                Active.Focus()
                Exit Sub
            End If
        Catch
            MessageBox.Show("Please enter positive integer value between 0 and 32767 to active layer edit box.", _
                "Annotation Sample")
            Active.Focus()
            Exit Sub
        End Try
        AnnoView.RalnoLix.SelectLayer(nLayer)
        ' Repaints after the layer change; the zero arguments are passed as they stand.
        AnnoView.BiDisp.UpdateControl(0, 0, 0, 0)

        Me.Close()

    End Sub
End Class
