''' <summary>
''' Paints a blue vertical tick at horizontal position dot, plus a short fixed mark at x 180.
''' </summary>
Public Class Form2

    Public dot As Single

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

        e.Graphics.DrawLine(Pens.Blue, dot, 0, dot, 10)

        e.Graphics.DrawLine(Pens.Blue, 180, 2, 180, 4)

    End Sub

End Class
