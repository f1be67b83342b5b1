' Each Scroll of r, g or b calls change, which repaints PictureBox1 from their three values, while
' Button1 toggles TableLayoutPanel1's visibility.
Imports System.Drawing
Namespace imaging
Public Class ColorPicker

    Private Sub r_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r.Scroll
        change()
        
    End Sub

    Private Sub g_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g.Scroll
        change()
    End Sub

    Private Sub b_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b.Scroll
        change()
    End Sub
    Private Sub change()
        ' The three-argument FromArgb gives an opaque color and throws outside 0 to 255.
        PictureBox1.BackColor = Color.FromArgb(r.Value, g.Value, b.Value)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not TableLayoutPanel1.Visible = True Then
            TableLayoutPanel1.Visible = True
        Else
            TableLayoutPanel1.Visible = False
        End If
    End Sub
End Class
End Namespace
