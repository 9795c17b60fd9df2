' Each of the scroll controls r, g and b calls change, which paints PictureBox1 with the colour
' built from their three values. Button1 shows or hides TableLayoutPanel1.
Namespace Imaging
Public Class ColorPicker


    Private Sub r_Scroll(sender As Object, e As EventArgs) Handles r.Scroll
        change()
    End Sub


    Private Sub g_Scroll(sender As Object, e As EventArgs) Handles g.Scroll
        change()
    End Sub

    Private Sub b_Scroll(sender As Object, e As EventArgs) Handles b.Scroll
        change()
    End Sub
    Private Sub change()
        ' Color.FromArgb throws on any value outside 0 to 255, so the scroll ranges must stay
        ' inside it.
        PictureBox1.BackColor = Color.FromArgb(r.Value, g.Value, b.Value)
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TableLayoutPanel1.Visible = False Then
            TableLayoutPanel1.Visible = True
        Else
            TableLayoutPanel1.Visible = False
        End If
    End Sub
End Class
End Namespace
