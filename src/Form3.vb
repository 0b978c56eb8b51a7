''' <summary>
''' While the left button is down, turns the cursor's offset from the point (40, 40) into an angle
''' in degrees, writes it to Form1's TextBox2 and draws a red line from that point to the cursor.
''' </summary>
Public Class Form3
    'was going to be a compass. ended up being a distraction when transforming textures.
    Private Sub Form3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Me.MouseMove


        Dim pos = Me.PointToClient(MousePosition)
        Dim X As Integer = pos.X, Y As Integer = pos.Y
        Dim dX, dY As Integer
        Dim Theta As Single
        If e.Button = Windows.Forms.MouseButtons.Left Then
            dX = X - 40
            ' The sign is flipped so that positive dY means above the centre.
            dY = 40 - Y

            ' Atan only covers -90 to 90, so the lower half is shifted by ±180; e.g. (50, 50)
            ' gives Atan(10 / -10) = -45, and 180 - 45 = 135.
            If X > 40 And Y > 40 Then
                Theta = 180 + Math.Atan(dX / dY) * 180 / Math.PI
            ElseIf Y > 40 Then
                Theta = -180 + Math.Atan(dX / dY) * 180 / Math.PI
            Else
                Theta = Math.Atan(dX / dY) * 180 / Math.PI
            End If

            Form1.TextBox2.Text = Format(Theta, "0.#")
            Dim mGraphics As Graphics = Me.CreateGraphics()
            ' Refresh erases the previous line, since lines drawn with CreateGraphics are not
            ' repainted.
            Me.Refresh()
            mGraphics.DrawLine(Pens.Red, 40, 40, X, Y)
            mGraphics.Dispose()
            Form1.TextBox2.Focus()

        End If
    End Sub

End Class
