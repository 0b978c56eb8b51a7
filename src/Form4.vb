' Paints a 40-pixel-high ruler strip on PictureBox1 and resizes both the box and the form to a
' width chosen by Form1.ComboBox3. The strip always gets a red centre line at half that width.
' When Form1.CheckBox5 is checked, it also gets a black band with yellow ticks x3 pixels apart,
' mirrored left and right of centre and numbered 1 to 10 every ten ticks. A red line then marks
' gap on that scale, negative values to the right of centre and positive ones to the left. When
' Form1.CheckBox7 is checked, an orange line marks gap divided by a whole number from 2 to 7 and
' is labelled with that number; x3 and gap are public and never assigned here, so they must hold
' their values before the box repaints, while gapx is rebuilt from them on every paint.
Imports System
Imports System.Drawing

''' <summary>
''' All drawing happens in the PictureBox1 paint handler, which reads three Form1 controls on every
''' call, so changing any of them shows only after the next repaint.
''' </summary>
Public Class Form4
    ''' <summary>
    ''' Pixel distance between neighbouring ticks and the factor that turns gap into pixels; as a
    ''' Byte it ranges from 0 to 255. The values 11, 12, 14, 15, 18, 22 and 28 also select a nonzero
    ''' per-decade shift (sign) in the handler, and any other value leaves the ticks evenly spaced.
    ''' </summary>
    Public x3 As Byte
    ''' <summary>
    ''' Value to mark, in units of ten ticks: gap 1 lies about x3*10 pixels from centre. Negative
    ''' values are drawn to the right of centre and positive ones to the left, and a red line is
    ''' drawn only for gap up to 10.
    ''' </summary>
    Public gap As Single
    ''' <summary>
    ''' gap converted to pixels and rewritten on every paint; Math.Round with no mode rounds halves
    ''' to even, so 252.5 becomes 252 and 253.5 becomes 254.
    ''' </summary>
    Public gapx As Single
    ''' <summary>
    ''' Draws in a fixed order: size, band and ticks, labels, centre lines, red gap line, then the
    ''' orange line, so each later line paints over earlier ones where they meet.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim pt As Integer
        Dim stepnum As Integer
        ' Font for every number drawn on the strip; a new one is made on each paint and released
        ' at the end of the handler.
        Dim alpha As New Font("MS UI Gothic", 9)
        ' Picks the strip width in pixels from the combo index. For any other index, including -1
        ' when nothing is selected, stepnum stays 0, no size is set, x becomes 0 and x1 becomes
        ' -1, so everything is drawn from the left edge.
        Select Case Form1.ComboBox3.SelectedIndex
            Case 0
                stepnum = 640
                ' Box and form both get width stepnum and height 40, and every line and label
                ' below stays within y 0 to 40.
                PictureBox1.Size = New Size(stepnum, 40)
                Me.Size = New Size(stepnum, 40)
            Case 1
                stepnum = 800
                PictureBox1.Size = New Size(stepnum, 40)
                Me.Size = New Size(stepnum, 40)
            Case 2
                stepnum = 1024
                PictureBox1.Size = New Size(stepnum, 40)
                Me.Size = New Size(stepnum, 40)
            Case 3
                stepnum = 1280
                PictureBox1.Size = New Size(stepnum, 40)
                Me.Size = New Size(stepnum, 40)
            Case 4
                stepnum = 1600
                PictureBox1.Size = New Size(stepnum, 40)
                Me.Size = New Size(stepnum, 40)
            ' Indexes 5 and 6 repeat the widths of indexes 2 and 3.
            Case 5
                stepnum = 1024
                PictureBox1.Size = New Size(stepnum, 40)
                Me.Size = New Size(stepnum, 40)
            Case 6
                stepnum = 1280
                PictureBox1.Size = New Size(stepnum, 40)
                Me.Size = New Size(stepnum, 40)
        End Select
        ' Integer x3*10 times Single gap gives a Single before rounding; for x3 = 11, gap = 2.3
        ' gives 253 pixels and gap = -6 gives -660.
        gapx = Math.Round(x3 * 10 * gap, 0)
        ' Centre of the strip; every width above is even, so the Double from / converts exactly,
        ' e.g. 640 gives 320.
        Dim x As Integer = stepnum / 2
        ' Origin for the left half, one pixel left of x, so the mirrored ticks never share a
        ' column with the right-hand ones.
        Dim x1 As Integer = x - 1
        Dim sign As Integer
        ' sign is a per-decade shift: every tick of decade pt (ticks 10*(pt-1)+1 to 10*pt) moves
        ' pt*sign pixels further from centre. With x3 = 11 and sign = 1, the first decade mark
        ' lands at x+111 and the tenth at x+1110, rather than x+110 and x+1100.
        If x3 = 11 OrElse x3 = 12 Then sign = 1
        If x3 = 14 OrElse x3 = 28 Then sign = -1
        If x3 = 18 Then sign = -2
        If x3 = 22 Then sign = 3
        If x3 = 15 Then sign = 2

        ' The black band, the ticks and the numbers are drawn only when CheckBox5 is checked;
        ' otherwise nothing here fills the strip, and only the centre and marker lines are
        ' painted.
        If Form1.CheckBox5.Checked = True Then
            e.Graphics.FillRectangle(Brushes.Black, 0, 0, stepnum, 40)
            ' Ten decades of ten ticks each, so each side reaches tick 100, x3*100 + 10*sign
            ' pixels from its origin; anything past the box edge is clipped by the Graphics, e.g.
            ' with x3 = 11 on a 640 width only about 29 ticks per side show.
            For pt = 1 To 10
                ' Right side: tick k of decade pt is at x + x3*k + pt*sign, and these ten calls
                ' draw k = 1 to 10 within the decade.
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (1 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (1 + 10 * (pt - 1)) + pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (2 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (2 + 10 * (pt - 1)) + pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (3 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (3 + 10 * (pt - 1)) + pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (4 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (4 + 10 * (pt - 1)) + pt * sign, 20)
                ' The fifth tick of each decade reaches y 30, taller than the y 15 to 20 minor
                ' ticks.
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (5 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (5 + 10 * (pt - 1)) + pt * sign, 30)
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (6 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (6 + 10 * (pt - 1)) + pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (7 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (7 + 10 * (pt - 1)) + pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (8 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (8 + 10 * (pt - 1)) + pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (9 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (9 + 10 * (pt - 1)) + pt * sign, 20)
                ' The tenth tick runs to the bottom edge at 40 and marks the end of the decade.
                e.Graphics.DrawLine(Pens.Yellow, x + x3 * (10 + 10 * (pt - 1)) + pt * sign, 15, x + x3 * (10 + 10 * (pt - 1)) + pt * sign, 40)

                ' Left side mirrors the right: the same offsets are subtracted from x1, so the
                ' pt*sign shift also points outward, here to the left.
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (1 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (1 + 10 * (pt - 1)) - pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (2 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (2 + 10 * (pt - 1)) - pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (3 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (3 + 10 * (pt - 1)) - pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (4 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (4 + 10 * (pt - 1)) - pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (5 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (5 + 10 * (pt - 1)) - pt * sign, 30)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (6 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (6 + 10 * (pt - 1)) - pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (7 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (7 + 10 * (pt - 1)) - pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (8 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (8 + 10 * (pt - 1)) - pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (9 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (9 + 10 * (pt - 1)) - pt * sign, 20)
                e.Graphics.DrawLine(Pens.Yellow, x1 - x3 * (10 + 10 * (pt - 1)) - pt * sign, 15, x1 - x3 * (10 + 10 * (pt - 1)) - pt * sign, 40)
            Next
            ' One label per decade, drawn at the top (y 2) on both sides.
            For pt = 1 To 10
                ' The right label is anchored at x + x3*10*pt with no sign shift, so it sits
                ' pt*sign pixels from that decade's long tick; the Integer converts to text
                ' implicitly.
                e.Graphics.DrawString(pt, alpha, Brushes.Yellow, x + x3 * 10 * pt, 2)
                ' The left label always subtracts pt, whatever sign is, so it lands exactly on the
                ' left long tick only when sign = 1; the text then runs rightward toward the
                ' centre.
                e.Graphics.DrawString(pt, alpha, Brushes.Yellow, x1 - x3 * 10 * pt - pt, 2)
            Next
        End If
        ' Red centre line over the full height, drawn after the black band so the band cannot
        ' cover it.
        e.Graphics.DrawLine(Pens.Red, x, 0, x, 40)
        ' Yellow line at x1, from y 15 down, so the centre pair looks like a long decade mark on
        ' each side.
        e.Graphics.DrawLine(Pens.Yellow, x - 1, 15, x - 1, 40)

        'plotting gap
        Select Case gap
            ' The band index n (1 to 10) is the decade that the marked point falls in, and n*sign
            ' repeats the shift that the ticks of that decade received, so the red line lands on
            ' the shifted scale. Example: gap = -1.5, x3 = 11 and sign = 1 match Is < -1, so the
            ' line goes at x + 165 + 2. Every gap below -9, however large, uses n = 10.
            Case Is < -9.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 10 * sign, 0.0F, x - gapx + 10 * sign, 40.0F)
            Case Is < -8.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 9 * sign, 0.0F, x - gapx + 9 * sign, 40.0F)
            Case Is < -7.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 8 * sign, 0.0F, x - gapx + 8 * sign, 40.0F)
            Case Is < -6.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 7 * sign, 0.0F, x - gapx + 7 * sign, 40.0F)
            Case Is < -5.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 6 * sign, 0.0F, x - gapx + 6 * sign, 40.0F)
            Case Is < -4.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 5 * sign, 0.0F, x - gapx + 5 * sign, 40.0F)
            Case Is < -3.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 4 * sign, 0.0F, x - gapx + 4 * sign, 40.0F)
            Case Is < -2.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 3 * sign, 0.0F, x - gapx + 3 * sign, 40.0F)
            Case Is < -1.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 2 * sign, 0.0F, x - gapx + 2 * sign, 40.0F)
            ' Negative bands use a strict <, so a whole value falls into the band above it: -1
            ' takes n = 1, which matches tick 10, the last tick of decade 1.
            Case Is < 0.0F
                e.Graphics.DrawLine(Pens.Red, x - gapx + 1 * sign, 0.0F, x - gapx + 1 * sign, 40.0F)
            ' Exactly zero is drawn on top of the red centre line.
            Case Is = 0.0F
                e.Graphics.DrawLine(Pens.Red, x, 0, x, 40)
            ' Positive bands use <= and measure leftward from x1: gap = 1 gives x1 - 10*x3 - sign,
            ' which is the left long tick of decade 1.
            Case Is <= 1.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 1 * sign, 0.0F, x1 - gapx - 1 * sign, 40.0F)
            Case Is <= 2.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 2 * sign, 0.0F, x1 - gapx - 2 * sign, 40.0F)
            Case Is <= 3.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 3 * sign, 0.0F, x1 - gapx - 3 * sign, 40.0F)
            Case Is <= 4.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 4 * sign, 0.0F, x1 - gapx - 4 * sign, 40.0F)
            Case Is <= 5.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 5 * sign, 0.0F, x1 - gapx - 5 * sign, 40.0F)
            Case Is <= 6.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 6 * sign, 0.0F, x1 - gapx - 6 * sign, 40.0F)
            Case Is <= 7.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 7 * sign, 0.0F, x1 - gapx - 7 * sign, 40.0F)
            Case Is <= 8.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 8 * sign, 0.0F, x1 - gapx - 8 * sign, 40.0F)
            Case Is <= 9.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 9 * sign, 0.0F, x1 - gapx - 9 * sign, 40.0F)
            ' gap above 10 matches no case and gets no red marker; neither does NaN, since every
            ' comparison with it is false.
            Case Is <= 10.0F
                e.Graphics.DrawLine(Pens.Red, x1 - gapx - 10 * sign, 0.0F, x1 - gapx - 10 * sign, 40.0F)
        End Select

        'plotting halfwavelength
        If Form1.CheckBox7.Checked = True Then
            ' Single gap widens to Double for the comparison with 2.5, and 2.5 is exact in both
            ' types, so only exactly 2.5 is skipped.
            If gap < 2.5 OrElse gap > 2.5 Then
                ' Chooses a divisor d from the band that gap/2.5 falls in, then draws gap/d on the
                ' scale with d written beside it. For positive gap, d is the smallest of 2 to 7
                ' with gap/d <= 2.5. For negative gap, d is the smallest with gap/d > -2.5, so gap
                ' = 5 uses d = 2 but gap = -5 uses d = 3.
                Select Case gap / 2.5
                    ' Every gap at or below -15 lands here, so very large negative values still
                    ' use d = 7.
                    Case Is <= -6.0F
                        ' Each inner chain picks the shift n from the decade of the tick scale
                        ' that gap/d falls in, like the red-line bands do. n runs from 2 in the
                        ' Else branch up to a cap of 6, and the line and its label share one x
                        ' position.
                        If gap / 7 < -5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 7 + 6 * sign, 0.0F, x - gapx / 7 + 6 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x - gapx / 7 + 6 * sign, 2)
                        ElseIf gap / 7 < -4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 7 + 5 * sign, 0.0F, x - gapx / 7 + 5 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x - gapx / 7 + 5 * sign, 2)
                        ElseIf gap / 7 < -3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 7 + 4 * sign, 0.0F, x - gapx / 7 + 4 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x - gapx / 7 + 4 * sign, 2)
                        ElseIf gap / 7 < -2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 7 + 3 * sign, 0.0F, x - gapx / 7 + 3 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x - gapx / 7 + 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 7 + 2 * sign, 0.0F, x - gapx / 7 + 2 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x - gapx / 7 + 2 * sign, 2)
                        End If
                    Case Is <= -5.0F
                        If gap / 6 < -5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 6 + 6 * sign, 0.0F, x - gapx / 6 + 6 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x - gapx / 6 + 6 * sign, 2)
                        ElseIf gap / 6 < -4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 6 + 5 * sign, 0.0F, x - gapx / 6 + 5 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x - gapx / 6 + 5 * sign, 2)
                        ElseIf gap / 6 < -3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 6 + 4 * sign, 0.0F, x - gapx / 6 + 4 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x - gapx / 6 + 4 * sign, 2)
                        ElseIf gap / 6 < -2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 6 + 3 * sign, 0.0F, x - gapx / 6 + 3 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x - gapx / 6 + 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 6 + 2 * sign, 0.0F, x - gapx / 6 + 2 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x - gapx / 6 + 2 * sign, 2)
                        End If
                    Case Is <= -4.0F
                        If gap / 5 < -5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 5 + 6 * sign, 0.0F, x - gapx / 5 + 6 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x - gapx / 5 + 6 * sign, 2)
                        ElseIf gap / 5 < -4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 5 + 5 * sign, 0.0F, x - gapx / 5 + 5 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x - gapx / 5 + 5 * sign, 2)
                        ElseIf gap / 5 < -3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 5 + 4 * sign, 0.0F, x - gapx / 5 + 4 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x - gapx / 5 + 4 * sign, 2)
                        ElseIf gap / 5 < -2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 5 + 3 * sign, 0.0F, x - gapx / 5 + 3 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x - gapx / 5 + 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 5 + 2 * sign, 0.0F, x - gapx / 5 + 2 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x - gapx / 5 + 2 * sign, 2)
                        End If
                    Case Is <= -3.0F
                        If gap / 4 < -5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 4 + 6 * sign, 0.0F, x - gapx / 4 + 6 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x - gapx / 4 + 6 * sign, 2)
                        ElseIf gap / 4 < -4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 4 + 5 * sign, 0.0F, x - gapx / 4 + 5 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x - gapx / 4 + 5 * sign, 2)
                        ElseIf gap / 4 < -3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 4 + 4 * sign, 0.0F, x - gapx / 4 + 4 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x - gapx / 4 + 4 * sign, 2)
                        ElseIf gap / 4 < -2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 4 + 3 * sign, 0.0F, x - gapx / 4 + 3 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x - gapx / 4 + 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 4 + 2 * sign, 0.0F, x - gapx / 4 + 2 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x - gapx / 4 + 2 * sign, 2)
                        End If
                    ' Worked example: gap = -6, x3 = 11 and sign = 1 give gap/2.5 = -2.4, so this
                    ' case applies with d = 3. gap/3 = -2 is not below -2, so n = 2, and the line
                    ' and the label 3 go at x + 220 + 2.
                    Case Is <= -2.0F
                        If gap / 3 < -5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 3 + 6 * sign, 0.0F, x - gapx / 3 + 6 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x - gapx / 3 + 6 * sign, 2)
                        ElseIf gap / 3 < -4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 3 + 5 * sign, 0.0F, x - gapx / 3 + 5 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x - gapx / 3 + 5 * sign, 2)
                        ElseIf gap / 3 < -3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 3 + 4 * sign, 0.0F, x - gapx / 3 + 4 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x - gapx / 3 + 4 * sign, 2)
                        ElseIf gap / 3 < -2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 3 + 3 * sign, 0.0F, x - gapx / 3 + 3 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x - gapx / 3 + 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 3 + 2 * sign, 0.0F, x - gapx / 3 + 2 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x - gapx / 3 + 2 * sign, 2)
                        End If
                    ' d = 2 covers gap in (-5, -2.5]; e.g. gap = -3 with x3 = 11 gives gapx/2 =
                    ' -165 and gap/2 = -1.5, so n = 2 and the line is at x + 165 + 2*sign.
                    Case Is <= -1.0F
                        If gap / 2 < -5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 2 + 6 * sign, 0.0F, x - gapx / 2 + 6 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x - gapx / 2 + 6 * sign, 2)
                        ElseIf gap / 2 < -4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 2 + 5 * sign, 0.0F, x - gapx / 2 + 5 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x - gapx / 2 + 5 * sign, 2)
                        ElseIf gap / 2 < -3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 2 + 4 * sign, 0.0F, x - gapx / 2 + 4 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x - gapx / 2 + 4 * sign, 2)
                        ElseIf gap / 2 < -2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 2 + 3 * sign, 0.0F, x - gapx / 2 + 3 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x - gapx / 2 + 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x - gapx / 2 + 2 * sign, 0.0F, x - gapx / 2 + 2 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x - gapx / 2 + 2 * sign, 2)
                        End If
                    ' gap/2.5 in (-1, 1], i.e. gap above -2.5 and up to 2.5, draws no orange line;
                    ' this empty case exists only so that the later cases cannot match those
                    ' values.
                    Case Is <= 1.0F
                    ' Positive side mirrors the negative one: measured left from x1, shifted by
                    ' -n*sign, with n chosen by > tests on gap/d. For gap = 4, x3 = 11 and sign =
                    ' 1: gap/2.5 = 1.6 gives d = 2 and gap/2 = 2 is not above 2, so n = 2 and the
                    ' line is at x1 - 220 - 2.
                    Case Is <= 2.0F
                        If gap / 2 > 5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 2 - 6 * sign, 0.0F, x1 - gapx / 2 - 6 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x1 - gapx / 2 - 6 * sign, 2)
                        ElseIf gap / 2 > 4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 2 - 5 * sign, 0.0F, x1 - gapx / 2 - 5 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x1 - gapx / 2 - 5 * sign, 2)
                        ElseIf gap / 2 > 3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 2 - 4 * sign, 0.0F, x1 - gapx / 2 - 4 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x1 - gapx / 2 - 4 * sign, 2)
                        ElseIf gap / 2 > 2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 2 - 3 * sign, 0.0F, x1 - gapx / 2 - 3 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x1 - gapx / 2 - 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 2 - 2 * sign, 0.0F, x1 - gapx / 2 - 2 * sign, 40.0F)
                            e.Graphics.DrawString(2, alpha, Brushes.Orange, x1 - gapx / 2 - 2 * sign, 2)
                        End If
                    Case Is <= 3.0
                        If gap / 3 > 5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 3 - 6 * sign, 0.0F, x1 - gapx / 3 - 6 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x1 - gapx / 3 - 6 * sign, 2)
                        ElseIf gap / 3 > 4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 3 - 5 * sign, 0.0F, x1 - gapx / 3 - 5 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x1 - gapx / 3 - 5 * sign, 2)
                        ElseIf gap / 3 > 3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 3 - 4 * sign, 0.0F, x1 - gapx / 3 - 4 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x1 - gapx / 3 - 4 * sign, 2)
                        ElseIf gap / 3 > 2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 3 - 3 * sign, 0.0F, x1 - gapx / 3 - 3 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x1 - gapx / 3 - 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 3 - 2 * sign, 0.0F, x1 - gapx / 3 - 2 * sign, 40.0F)
                            e.Graphics.DrawString(3, alpha, Brushes.Orange, x1 - gapx / 3 - 2 * sign, 2)
                        End If
                    Case Is <= 4.0F
                        If gap / 4 > 5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 4 - 6 * sign, 0.0F, x1 - gapx / 4 - 6 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x1 - gapx / 4 - 6 * sign, 2)
                        ElseIf gap / 4 > 4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 4 - 5 * sign, 0.0F, x1 - gapx / 4 - 5 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x1 - gapx / 4 - 5 * sign, 2)
                        ElseIf gap / 4 > 3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 4 - 4 * sign, 0.0F, x1 - gapx / 4 - 4 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x1 - gapx / 4 - 4 * sign, 2)
                        ElseIf gap / 4 > 2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 4 - 3 * sign, 0.0F, x1 - gapx / 4 - 3 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x1 - gapx / 4 - 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 4 - 2 * sign, 0.0F, x1 - gapx / 4 - 2 * sign, 40.0F)
                            e.Graphics.DrawString(4, alpha, Brushes.Orange, x1 - gapx / 4 - 2 * sign, 2)
                        End If
                    Case Is <= 5.0F
                        If gap / 5 > 5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 5 - 6 * sign, 0.0F, x1 - gapx / 5 - 6 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x1 - gapx / 5 - 6 * sign, 2)
                        ElseIf gap / 5 > 4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 5 - 5 * sign, 0.0F, x1 - gapx / 5 - 5 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x1 - gapx / 5 - 5 * sign, 2)
                        ElseIf gap / 5 > 3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 5 - 4 * sign, 0.0F, x1 - gapx / 5 - 4 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x1 - gapx / 5 - 4 * sign, 2)
                        ElseIf gap / 5 > 2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 5 - 3 * sign, 0.0F, x1 - gapx / 5 - 3 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x1 - gapx / 5 - 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 5 - 2 * sign, 0.0F, x1 - gapx / 5 - 2 * sign, 40.0F)
                            e.Graphics.DrawString(5, alpha, Brushes.Orange, x1 - gapx / 5 - 2 * sign, 2)
                        End If
                    Case Is <= 6.0F
                        If gap / 6 > 5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 6 - 6 * sign, 0.0F, x1 - gapx / 6 - 6 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x1 - gapx / 6 - 6 * sign, 2)
                        ElseIf gap / 6 > 4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 6 - 5 * sign, 0.0F, x1 - gapx / 6 - 5 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x1 - gapx / 6 - 5 * sign, 2)
                        ElseIf gap / 6 > 3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 6 - 4 * sign, 0.0F, x1 - gapx / 6 - 4 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x1 - gapx / 6 - 4 * sign, 2)
                        ElseIf gap / 6 > 2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 6 - 3 * sign, 0.0F, x1 - gapx / 6 - 3 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x1 - gapx / 6 - 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 6 - 2 * sign, 0.0F, x1 - gapx / 6 - 2 * sign, 40.0F)
                            e.Graphics.DrawString(6, alpha, Brushes.Orange, x1 - gapx / 6 - 2 * sign, 2)
                        End If
                    ' A positive gap above 17.5 (gap/2.5 > 7) matches no case and gets no orange
                    ' line, whereas on the negative side everything at or below -15 still uses d =
                    ' 7.
                    Case Is <= 7.0F
                        If gap / 7 > 5.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 7 - 6 * sign, 0.0F, x1 - gapx / 7 - 6 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x1 - gapx / 7 - 6 * sign, 2)
                        ElseIf gap / 7 > 4.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 7 - 5 * sign, 0.0F, x1 - gapx / 7 - 5 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x1 - gapx / 7 - 5 * sign, 2)
                        ElseIf gap / 7 > 3.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 7 - 4 * sign, 0.0F, x1 - gapx / 7 - 4 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x1 - gapx / 7 - 4 * sign, 2)
                        ElseIf gap / 7 > 2.0F Then
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 7 - 3 * sign, 0.0F, x1 - gapx / 7 - 3 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x1 - gapx / 7 - 3 * sign, 2)
                        Else
                            e.Graphics.DrawLine(Pens.Orange, x1 - gapx / 7 - 2 * sign, 0.0F, x1 - gapx / 7 - 2 * sign, 40.0F)
                            e.Graphics.DrawString(7, alpha, Brushes.Orange, x1 - gapx / 7 - 2 * sign, 2)
                        End If
                End Select
            End If
        End If
        ' Font wraps a GDI+ object and a new one is made on every repaint, so it is released here
        ' rather than left for the garbage collector.
        alpha.Dispose()
    End Sub
End Class
