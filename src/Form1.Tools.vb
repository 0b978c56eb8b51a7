' Handles the main window's tools: it shades fifteen club radio buttons by whether the distance
' falls inside elevation-dependent polynomial bands, appends shot records to a CSV log, shows or
' hides three companion forms at saved positions, and crops the last-listed screenshot into a
' picture box where dragging sets a direction angle. Shared Single fields carry distance,
' elevation and the chosen direction between handlers, while My.Settings keeps positions, paths
' and selections across runs. The hotkey helper registers a key and records the lParam that
' WndProc compares against to bring the window forward, and Closing unregisters it by the same id.
Imports System.IO

Partial Public Class Form1

    Inherits Form
    ''' <summary>
    ''' Windows posts this message to the registering window when a key registered with
    ''' RegisterHotKey is pressed.
    ''' </summary>
    Private Const WM_HOTKEY As Integer = &H312

    ''' <summary>
    ''' Win32 imports from user32; each returns nonzero on success.
    ''' </summary>
    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer) As Integer
    Private Declare Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer

    ''' <summary>
    ''' Registers the key for this window and sets lParam to what WM_HOTKEY carries for it: the
    ''' modifiers in the low word and the key in the high word.
    ''' </summary>
    Private Sub RegisterHotKey(ByVal hWnd As IntPtr, ByVal key As Keys, ByVal modifiers As KeyModifiers, ByVal id As Integer, ByRef lParam As IntPtr)
        ' Keys goes into the high word and the modifier flags into the low word, so Control plus
        ' F1 (Keys.F1 = 112) gives 112 << 16 Or 2 = &H700002.
        lParam = New IntPtr((key << 16) Or modifiers)
        ' With four arguments this call resolves to the user32 import rather than back into this
        ' Sub, and the enum and Keys values convert to Integer.
        RegisterHotKey(hWnd, id, modifiers, key)
    End Sub

    ''' <summary>
    ''' Shared state between handlers: dist and heightDiff feed MarkClubRanges, effectiveHeight is
    ''' heightDiff clamped to -22..16, and dirpref holds the bearing set by dragging in PictureBox1.
    ''' </summary>
    Public dirpref, dist, heightDiff, effectiveHeight As Single
    Public wind, dir, slope, windV, windH As Single
    ''' <summary>
    ''' Written as-is as one column of each log.csv row.
    ''' </summary>
    Public club As String

    ''' <summary>
    ''' Values match the Win32 MOD_ALT, MOD_CONTROL and MOD_SHIFT bits, so combinations such as
    ''' Control Or Shift (6) can go straight to RegisterHotKey.
    ''' </summary>
    <Flags()> _
    Private Enum KeyModifiers As Integer
        None = 0
        Alt = 1
        Control = 2
        Shift = 4
    End Enum

    ''' <summary>
    ''' Each of the fifteen club buttons sends focus back to TextBox3, so the next value can be
    ''' typed without another click.
    ''' </summary>
    Private Sub radiobutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click, RadioButton3.Click, RadioButton2.Click, RadioButton1.Click, RadioButton15.Click, RadioButton14.Click, RadioButton13.Click, RadioButton12.Click, RadioButton11.Click, RadioButton10.Click, RadioButton9.Click, RadioButton8.Click, RadioButton7.Click, RadioButton6.Click, RadioButton5.Click
        TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Runs after TextBox3 or TextBox4 is validated and recolours every club button from the
    ''' current dist and heightDiff. Each button has a lower and an upper curve in elevation, and
    ''' only buttons whose inclusive band contains dist turn White. Bands overlap, so several
    ''' buttons can light at once, or none.
    ''' </summary>
    Private Sub MarkClubRanges(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Validated, TextBox4.Validated
        Dim xr100, xr95, xr90, xr85, xr80, xr75, xr70, xr65, xls100, xls95, xls90, xros, xm3, xm31, xm32, xm33, xm34, xm35, xl4, xl41, xl42, xls, xm1, xm2, xl1, xl2, xlw2, xlw, xs0 As Single
        ' Work on a copy so the stored elevation in heightDiff is left unclamped.
        effectiveHeight = heightDiff
        ' Clamps to -22..16: heightDiff = 30 is evaluated as 16 and -40 as -22, while values
        ' inside the range pass through unchanged.
        Select Case effectiveHeight
            Case Is < -22
                effectiveHeight = -22
            Case Is > 16
                effectiveHeight = 16
        End Select
        ' Each button turns White when dist lies between an upper curve and a lower curve for the
        ' current elevation, for example xr80 at effectiveHeight = 10 is about 255.05.
        xr80 = 264 - 0.78029 * effectiveHeight - 0.0094205 * effectiveHeight ^ 2 - 0.00017637 * effectiveHeight ^ 3 - 0.0000027876 * effectiveHeight ^ 4
        xr85 = 220 - 1.53 * effectiveHeight - 0.038978 * effectiveHeight ^ 2 - 0.0019348 * effectiveHeight ^ 3 + 0.000028856 * effectiveHeight ^ 4 + 0.0000086934 * effectiveHeight ^ 5 - 0.00000019397 * effectiveHeight ^ 6 - 0.000000041948 * effectiveHeight ^ 7 - 0.0000000010193 * effectiveHeight ^ 8
        ' RadioButton5 pairs xr90 (upper) with xr95 (lower). At effectiveHeight = 0 its band is
        ' 190.97 to 247.86, so dist = 230 lights both it and RadioButton1.
        xr90 = 247.86 - 0.71408 * effectiveHeight - 0.0079515 * effectiveHeight ^ 2 - 0.00013481 * effectiveHeight ^ 3 - 0.0000020375 * effectiveHeight ^ 4
        xr95 = 190.97 - 1.2896 * effectiveHeight - 0.020888 * effectiveHeight ^ 2 - 0.00066856 * effectiveHeight ^ 3 - 0.00004649 * effectiveHeight ^ 4 - 0.0000013196 * effectiveHeight ^ 5
        ' At zero elevation RadioButton6 uses xr100 over xr75, 178.29 to 229.93, and RadioButton7
        ' uses xr70 over xr65, 150.75 to 198.05.
        xr100 = 229.93 - 0.67887 * effectiveHeight - 0.0072656 * effectiveHeight ^ 2 - 0.0001149 * effectiveHeight ^ 3 - 0.0000016504 * effectiveHeight ^ 4
        xr75 = 178.29 - 1.126 * effectiveHeight - 0.019487 * effectiveHeight ^ 2 - 0.00072961 * effectiveHeight ^ 3 - 0.000018604 * effectiveHeight ^ 4
        xr70 = 198.05 - 0.5799 * effectiveHeight - 0.006128 * effectiveHeight ^ 2 - 0.000074755 * effectiveHeight ^ 3
        xr65 = 150.75 - 0.9905 * effectiveHeight - 0.017546 * effectiveHeight ^ 2 - 0.00030369 * effectiveHeight ^ 3

        ' Both bounds are inclusive. At effectiveHeight = 0 this window is 220 to 264. At an elevation where
        ' the lower curve exceeds the upper one, the button stays SlateGray.
        If dist <= xr80 And dist >= xr85 Then
            RadioButton1.BackColor = Color.White
        Else
            RadioButton1.BackColor = Color.SlateGray
        End If

        If dist <= xr90 And dist >= xr95 Then
            RadioButton5.BackColor = Color.White
        Else
            RadioButton5.BackColor = Color.SlateGray
        End If

        If dist <= xr100 And dist >= xr75 Then
            RadioButton6.BackColor = Color.White
        Else
            RadioButton6.BackColor = Color.SlateGray
        End If

        If dist <= xr70 And dist >= xr65 Then
            RadioButton7.BackColor = Color.White
        Else
            RadioButton7.BackColor = Color.SlateGray
        End If

        ' These curves are quadratic. At effectiveHeight = 0 the RadioButton2 window is 223.74 to 261.65.
        xls90 = 261.65 - 1.931 * effectiveHeight - 0.01779 * effectiveHeight ^ 2
        xls95 = 223.74 - 1.705 * effectiveHeight - 0.012196 * effectiveHeight ^ 2
        ' xls100 over xros bands RadioButton8 (205.16 to 237.66 at zero elevation), and xm1 over
        ' xm2 bands RadioButton9 (186.31 to 214.47).
        xls100 = 237.66 - 2.3629 * effectiveHeight - 0.019333 * effectiveHeight ^ 2
        xros = 205.16 - 1.9935 * effectiveHeight - 0.013524 * effectiveHeight ^ 2
        ' Positive elevation lowers both edges: at effectiveHeight = 10, xm1 is about 184.45 and
        ' xm2 about 161.97, and at -10 they rise to about 240.41 and 208.07.
        xm1 = 214.47 - 2.7982 * effectiveHeight - 0.020395 * effectiveHeight ^ 2
        xm2 = 186.31 - 2.3048 * effectiveHeight - 0.012894 * effectiveHeight ^ 2

        If dist <= xls90 And dist >= xls95 Then
            RadioButton2.BackColor = Color.White
        Else
            RadioButton2.BackColor = Color.SlateGray
        End If

        If dist <= xls100 And dist >= xros Then
            RadioButton8.BackColor = Color.White
        Else
            RadioButton8.BackColor = Color.SlateGray
        End If

        If dist <= xm1 And dist >= xm2 Then
            RadioButton9.BackColor = Color.White
        Else
            RadioButton9.BackColor = Color.SlateGray
        End If

        ' At effectiveHeight = 0 the RadioButton3 window is 168 to 235.
        xl4 = 235 - 0.62726 * effectiveHeight - 0.018142 * effectiveHeight ^ 2 - 0.001627 * effectiveHeight ^ 3 - 0.000047765 * effectiveHeight ^ 4
        xl41 = 168 - 1.4625 * effectiveHeight - 0.04161 * effectiveHeight ^ 2 - 0.0027328 * effectiveHeight ^ 3 - 0.000044003 * effectiveHeight ^ 4
        ' Pairs for the remaining buttons, upper over lower, with bands at zero elevation:
        ' RadioButton10 xm3/xm31 157.8 to 218.71, RadioButton11 xm32/xm33 145.7 to 195.9,
        ' RadioButton12 xm34/xm35 121.15 to 166.16, RadioButton13 xl1/xl42 98.901 to 130.69,
        ' RadioButton14 xl2/xlw2 79.247 to 101.67.
        xm3 = 218.71 - 0.77744 * effectiveHeight - 0.021593 * effectiveHeight ^ 2 - 0.0015758 * effectiveHeight ^ 3
        xm31 = 157.8 - 1.1115 * effectiveHeight - 0.033615 * effectiveHeight ^ 2 - 0.0024365 * effectiveHeight ^ 3
        xm32 = 195.9 - 0.81434 * effectiveHeight - 0.023377 * effectiveHeight ^ 2 - 0.0013377 * effectiveHeight ^ 3
        xm33 = 145.7 - 1.1127 * effectiveHeight - 0.035704 * effectiveHeight ^ 2 - 0.0024947 * effectiveHeight ^ 3
        xm34 = 166.16 - 0.72103 * effectiveHeight - 0.0086471 * effectiveHeight ^ 2
        xm35 = 121.15 - 1.5707 * effectiveHeight - 0.032664 * effectiveHeight ^ 2
        xl1 = 130.69 - 0.39543 * effectiveHeight - 0.0036595 * effectiveHeight ^ 2
        xl42 = 98.901 - 0.74322 * effectiveHeight - 0.010584 * effectiveHeight ^ 2
        xl2 = 101.67 - 0.44026 * effectiveHeight - 0.004779 * effectiveHeight ^ 2
        xlw2 = 79.247 - 0.6367 * effectiveHeight - 0.0087375 * effectiveHeight ^ 2

        If dist <= xl4 And dist >= xl41 Then
            RadioButton3.BackColor = Color.White
        Else
            RadioButton3.BackColor = Color.SlateGray
        End If

        If dist <= xm3 And dist >= xm31 Then
            RadioButton10.BackColor = Color.White
        Else
            RadioButton10.BackColor = Color.SlateGray
        End If

        If dist <= xm32 And dist >= xm33 Then
            RadioButton11.BackColor = Color.White
        Else
            RadioButton11.BackColor = Color.SlateGray
        End If

        If dist <= xm34 And dist >= xm35 Then
            RadioButton12.BackColor = Color.White
        Else
            RadioButton12.BackColor = Color.SlateGray
        End If

        If dist <= xl1 And dist >= xl42 Then
            RadioButton13.BackColor = Color.White
        Else
            RadioButton13.BackColor = Color.SlateGray
        End If

        If dist <= xl2 And dist >= xlw2 Then
            RadioButton14.BackColor = Color.White
        Else
            RadioButton14.BackColor = Color.SlateGray
        End If

        ' RadioButton4 is banded by xlw over xls, 155.49 to 218.08 at zero elevation, and xls is a
        ' ninth-degree polynomial.
        xlw = 218.08 - 0.82139 * effectiveHeight - 0.01147 * effectiveHeight ^ 2 - 0.00026554 * effectiveHeight ^ 3 - 0.0000047394 * effectiveHeight ^ 4
        xls = 155.49 - 1.7597 * effectiveHeight - 0.059236 * effectiveHeight ^ 2 - 0.0038454 * effectiveHeight ^ 3 + 0.000071238 * effectiveHeight ^ 4 + 0.000033116 * effectiveHeight ^ 5 - 0.0000002684 * effectiveHeight ^ 6 - 0.00000027793 * effectiveHeight ^ 7 - 0.000000015346 * effectiveHeight ^ 8 - 0.00000000025518 * effectiveHeight ^ 9
        xs0 = 119.74 - 0.3918 * effectiveHeight - 0.0036625 * effectiveHeight ^ 2 - 0.000038912 * effectiveHeight ^ 3
        If dist <= xlw And dist >= xls Then
            RadioButton4.BackColor = Color.White
        Else
            RadioButton4.BackColor = Color.SlateGray
        End If

        ' RadioButton15 has only an upper bound, so any distance up to xs0, including zero or
        ' negative, lights it. At effectiveHeight = 0 the bound is 119.74.
        If dist <= xs0 Then
            RadioButton15.BackColor = Color.White
        Else
            RadioButton15.BackColor = Color.SlateGray
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Maps ComboBox1's first four entries to 100, 95, 90 and 85. Any other index, including -1
        ' with nothing selected, leaves box0 at 0.
        Dim box0 As Integer
        Select Case ComboBox1.SelectedIndex
            Case 0 : box0 = 100
            Case 1 : box0 = 95
            Case 2 : box0 = 90
            Case 3 : box0 = 85
        End Select
        ' CheckBox2 lowers the value by 2, so index 1 becomes 93, or 0 becomes -2 when nothing is
        ' selected.
        If CheckBox2.Checked = True Then box0 -= 2

        ' Opens log.csv relative to the current working directory in append mode, creating it if
        ' absent, so each click adds one row.
        Dim objStreamWriter As New StreamWriter("log.csv", True)
        ' Columns in order: ComboBox2 text, TextBox1 to TextBox5, box0, club, then Label11 with
        ' every y removed, Label18 without " bx" and Label7 without %. Fields are joined with
        ' commas and not quoted.
        objStreamWriter.WriteLine(ComboBox2.Text & "," & TextBox1.Text & "," & TextBox2.Text _
        & "," & TextBox3.Text & "," & TextBox4.Text & "," & TextBox5.Text & "," & box0 _
        & "," & club & "," & Label11.Text.Replace("y", "") & "," & Label18.Text.Replace(" bx", "") _
        & "," & Label7.Text.Replace("%", ""))

        ' Closing flushes the row to the file.
        objStreamWriter.Close()

        TextBox3.Focus()
        objStreamWriter.Dispose()

        ' Stores the current logcount value in settings.
        My.Settings.LogCount = logcount
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Moves Form2 to the saved coordinates and reads its location straight back into settings.
        ' It then either shows Form2 owned by this form, which keeps it in front of Form1, or
        ' closes it. Activate returns focus to Form1 after Show.
        Form2.SetDesktopLocation(My.Settings.f2x, My.Settings.f2y)
        My.Settings.f2x = Form2.Location.X
        My.Settings.f2y = Form2.Location.Y

        If CheckBox1.CheckState = CheckState.Checked Then
            Form2.Owner = Me
            Form2.Show()
            Activate()
        Else
            Form2.Close()
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' Same show-or-close pattern as CheckBox1, for Form3 and its f3x/f3y settings.
        Form3.SetDesktopLocation(My.Settings.f3x, My.Settings.f3y)
        My.Settings.f3x = Form3.Location.X
        My.Settings.f3y = Form3.Location.Y
        If CheckBox3.CheckState = CheckState.Checked Then
            Form3.Owner = Me
            Form3.Show()
            Activate()
        Else
            Form3.Close()
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged, CheckBox7.CheckedChanged
        ' Shared by CheckBox5 and CheckBox7: Form4 shows while either is checked and closes only
        ' when both are clear. Its x3 gets f4xx first. Opacity is saved to f4op on close and
        ' reapplied after the next Show.
        Form4.SetDesktopLocation(My.Settings.f4x, My.Settings.f4y)
        My.Settings.f4x = Form4.Location.X
        My.Settings.f4y = Form4.Location.Y
        Form4.x3 = f4xx
        If CheckBox5.CheckState = CheckState.Checked OrElse CheckBox7.CheckState = CheckState.Checked Then
            Form4.Owner = Me
            Form4.Show()
            Form4.Opacity = My.Settings.f4op
            Form4.Refresh()
            Activate()
        Else
            My.Settings.f4op = Form4.Opacity
            Form4.Refresh()
            Form4.Close()
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Picks the screenshot folder. On OK the path goes to sspath and My.Settings.SSpath, which
        ' Button7_Click reads, and Cancel leaves both unchanged.
        Dim fbd As New FolderBrowserDialog()
        fbd.Description = "フォルダを指定してください。"

        ' デスクトップを基点として選択させる
        fbd.RootFolder = Environment.SpecialFolder.Desktop

        fbd.SelectedPath = "C:\Program Files"
        fbd.ShowNewFolderButton = False

        ' ダイアログを表示する
        If fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Console.WriteLine(fbd.SelectedPath)
            sspath = fbd.SelectedPath
            My.Settings.SSpath = sspath
        End If

        fbd.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the screenshot preview whenever TabPage2 is entered, Button7 is clicked or
    ''' CheckBox6 toggles.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Enter, Button7.Click, CheckBox6.CheckedChanged
        Dim fnames, toname As String
        Dim x, y, w, h As Int32
        ListBox1.Items.Clear()
        ' Disposes the previous preview bitmap before dropping it, because a new one is created on
        ' every call.
        If Not PictureBox1.Image Is Nothing Then PictureBox1.Image.Dispose() : PictureBox1.Image = Nothing

        ' With no folder saved, nothing is listed and the picture box stays empty.
        If My.Settings.SSpath <> "" Then

            ' Searches the top folder only. The *.jpg* pattern also accepts extensions that begin
            ' with .jpg.
            For Each fnames In My.Computer.FileSystem.GetFiles(My.Settings.SSpath, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg*")

                ListBox1.Items.Add(fnames)
            Next
            If ListBox1.Items.Count > 0 Then
                ' Takes the last file in the order GetFiles returned, and nothing here sorts the
                ' list.
                toname = ListBox1.Items.Item(ListBox1.Items.Count - 1)
                ' ComboBox3's index picks the top-left corner of an 86 by 84 pixel region. Offsets
                ' grow with the index through 4, and indexes 5 and 6 reuse the x of 2 and 3 with
                ' smaller y. An index outside 0..6 leaves all four at 0, an empty source
                ' rectangle.
                Select Case ComboBox3.SelectedIndex
                    Case 0
                        x = 548
                        y = 380
                        w = 86
                        h = 84
                    Case 1
                        x = 708
                        y = 500
                        w = 86
                        h = 84
                    Case 2
                        x = 932
                        y = 668
                        w = 86
                        h = 84
                    Case 3
                        x = 1188
                        y = 860
                        w = 86
                        h = 84
                    Case 4
                        x = 1508
                        y = 1100
                        w = 86
                        h = 84
                    Case 5
                        x = 932
                        y = 476
                        w = 86
                        h = 84
                    Case 6
                        x = 1188
                        y = 620
                        w = 86
                        h = 84
                End Select
                Dim srcRect As New Rectangle(x, y, w, h)
                ' The 86x84 source is drawn into 172x168, exactly double in each direction, and
                ' NearestNeighbor keeps each source pixel as a sharp 2x2 block.
                Dim destRect As New Rectangle(0, 0, 172, 168)
                ' A Bitmap loaded from a file keeps the file open until it is disposed, which
                ' bmp2.Dispose below does.
                Dim bmp2 = New Bitmap(toname)
                With PictureBox1
                    ' A blank bitmap the size of the picture box becomes the drawing surface, so
                    ' the crop and overlay persist across repaints.
                    .Image = New Bitmap(.Size.Width, .Size.Height)
                End With
                Dim g As Graphics = Graphics.FromImage(PictureBox1.Image)

                g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                g.DrawImage(bmp2, destRect, srcRect, GraphicsUnit.Pixel)
                If CheckBox6.Checked = True Then
                    ' The 250x250 ellipse at (-41,-39) is centred on (84,86), the point
                    ' PictureBox1_MouseDown measures angles from. Six green 30-degree wedges start
                    ' every 60 degrees, measured clockwise from the positive x axis.
                    g.DrawPie(System.Drawing.Pens.LightGreen, -41, -39, 250, 250, 0, 30)
                    g.DrawPie(System.Drawing.Pens.LightGreen, -41, -39, 250, 250, 300, 30)
                    g.DrawPie(System.Drawing.Pens.LightGreen, -41, -39, 250, 250, 240, 30)
                    g.DrawPie(System.Drawing.Pens.LightGreen, -41, -39, 250, 250, 180, 30)
                    g.DrawPie(System.Drawing.Pens.LightGreen, -41, -39, 250, 250, 120, 30)
                    g.DrawPie(System.Drawing.Pens.LightGreen, -41, -39, 250, 250, 60, 30)

                    ' Twelve grey 10-degree wedges start at 10, 40 and so on up to 340, so one
                    ' sits mid-way in each green wedge and in each gap between them, marking every
                    ' 30 degrees.
                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 10, 10)
                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 40, 10)

                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 70, 10)
                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 100, 10)

                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 130, 10)
                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 160, 10)

                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 190, 10)
                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 220, 10)

                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 250, 10)
                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 280, 10)

                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 310, 10)
                    g.DrawPie(System.Drawing.Pens.Gainsboro, -41, -39, 250, 250, 340, 10)
                Else
                    PictureBox1.Refresh()
                End If
                bmp2.Dispose()
                g.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both MouseDown and MouseMove but acts only while the left button is held, so
    ''' dragging keeps updating the direction. The cursor is read in picture-box coordinates.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove, PictureBox1.MouseDown
        Dim xdis0, ydis0 As Integer
        Dim pos As Point = PictureBox1.PointToClient(System.Windows.Forms.Cursor.Position)
        Dim xp As Integer = pos.X
        Dim yp As Integer = pos.Y
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' ydis0 is flipped so upward is positive, and the result is a bearing in degrees from
            ' (84,86) with 0 straight up and clockwise positive, spanning -180 to 180.
            xdis0 = xp - 84
            ydis0 = 86 - yp
            ' Atan alone covers only -90..90, so the two branches below the centre shift by 180.
            ' Cursor (94,96) gives xdis0 10 and ydis0 -10, Atan -45, then 180 - 45 = 135, and
            ' (74,96) gives 45 - 180 = -135. On the centre row ydis0 is 0, the floating-point
            ' division gives an infinity, and Atan returns 90 or -90.
            If xp > 84 And yp > 86 Then
                dirpref = 180 + Math.Atan(xdis0 / ydis0) * 180 / Math.PI
            ElseIf yp > 86 Then
                dirpref = -180 + Math.Atan(xdis0 / ydis0) * 180 / Math.PI
            Else : dirpref = Math.Atan(xdis0 / ydis0) * 180 / Math.PI
            End If

            ' Format 0.# keeps at most one decimal, so 63.43 shows as 63.4.
            TextBox2.Text = Format(dirpref, "0.#")

            Dim g As Graphics = PictureBox1.CreateGraphics()
            ' Refresh repaints synchronously, wiping the previous line, and the red line is then
            ' drawn straight on screen. It is not part of the image, so the next repaint removes
            ' it.
            PictureBox1.Refresh()
            g.DrawLine(Pens.Red, 84, 86, xp, yp)
            g.Dispose()


        End If
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Releases the hotkey registered under id for this window's handle.
        UnregisterHotKey(MyBase.Handle, id)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_HOTKEY Then
            ' Only a WM_HOTKEY whose lParam matches the combination recorded by the RegisterHotKey
            ' helper brings Form1 forward, and that message is consumed. All others fall through
            ' to the base handler.
            If m.LParam.Equals(lParam) Then
                Activate()
                Return
            End If
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ' Exactly one of Label11 and Label18 is visible, and the choice is saved as
        ' My.Settings.Box, while Button1_Click logs both regardless.
        If CheckBox4.Checked Then
            Label11.Visible = False
            Label18.Visible = True
        Else
            Label18.Visible = False
            Label11.Visible = True
        End If
        My.Settings.Box = CheckBox4.Checked
    End Sub


    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Maps the index to f4xx (0 to 11, 1 to 14, 2 to 18, 3 to 22, 4 to 28, 5 to 12, 6 to 15),
        ' pushes it into Form4.x3 and settings, and repaints Form4. The same index selects the
        ' crop offsets in Button7_Click.
        Select Case ComboBox3.SelectedIndex
            Case 0
                f4xx = 11
                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
            Case 1
                f4xx = 14
                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
            Case 2
                f4xx = 18
                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
            Case 3
                f4xx = 22
                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
            Case 4
                f4xx = 28
                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
            Case 5
                f4xx = 12
                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
            Case 6
                f4xx = 15

                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
        End Select
        ' Saved even when no case matched, so -1 is stored when nothing is selected.
        My.Settings.Size = ComboBox3.SelectedIndex
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        My.Settings.Power = ComboBox2.SelectedIndex
    End Sub

    Private Sub Form1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Wheel up selects the first tab and wheel down the second, while a zero delta changes
        ' nothing.
        If e.Delta > 0 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.Delta < 0 Then
            TabControl1.SelectedIndex = 1
        End If
    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton

End Class
