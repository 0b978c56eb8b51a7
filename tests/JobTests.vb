Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices
Imports draranor.My
Imports Xunit

''' <summary>One test a job of ../shared/jobs.md, in its order.</summary>
Public Class JobTests

    ''' <summary>
    ''' Reaches protected members of WindowsFormsApplicationBase and of Form1 through reflection,
    ''' since these tests cannot call them directly.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    <Fact>
    Public Sub Job01_StartMakesForm1TheMainFormAndRestoresTheSettings()
        ' Closing disposes the default instance, so the next read of MyProject.Forms.Form1 builds
        ' a new form whose Load sees the settings written below.
        MyProject.Forms.Form1.Close()
        With MySettings.Default
            .Power = 3
            .Size = 2
            .Box = True
            .f4op = 0.7
            .f4xx = 18
        End With
        Dim app As New MyApplication()
        ' Calls the startup hook that the application framework calls, so the test gets the same
        ' main form the program would.
        GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Dim main = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", Hidden).GetValue(app), draranor.Form1)
        Assert.Same(MyProject.Forms.Form1, main)

        ' Showing runs Load, which is where the settings reach the controls; the checks below
        ' would fail if run before it.
        main.Show()
        Assert.Equal("32", main.ComboBox2.Text)
        Assert.Equal(2, main.ComboBox3.SelectedIndex)
        Assert.True(main.CheckBox4.Checked)
        Assert.True(main.Label18.Visible)
        Assert.False(main.Label11.Visible)
        Assert.Equal(0.7, MyProject.Forms.Form4.Opacity, 2)
        Assert.Equal(18, CInt(MyProject.Forms.Form4.x3))
        ' No shot has been taken yet, so all three result labels still show their placeholders.
        Assert.Equal({"---%", "---y", "--- bx"}, {main.Label7.Text, main.Label11.Text, main.Label18.Text})
    End Sub

    <Fact>
    Public Sub Job02_ShotGivesPowerOffsetsDotAndGap()
        Dim f = Ui.Calculator()
        ' Leaving the distance box reruns every result, so the labels, Form2.dot and Form4.gap can
        ' all be read after this one call.
        Ui.Shot("2", "90", "285.17", "0", "0")
        Assert.Equal({"0", "1"}, {f.Label2.Text, f.Label6.Text})
        Assert.Equal("100.01%", f.Label7.Text)
        Assert.Equal("2.94y", f.Label11.Text)
        Assert.Equal("1.96 bx", f.Label18.Text)
        Assert.Equal(360.0F, MyProject.Forms.Form2.dot)
        ' The gap on the ruler takes the same 2.94 that Label11 shows in yards.
        Assert.Equal(2.94F, MyProject.Forms.Form4.gap)
        Assert.Equal("t1w", f.club)
    End Sub

    <Fact>
    Public Sub Job03_ClubsWhoseWindowHoldsTheDistanceTurnWhite()
        Dim f = Ui.Calculator()
        ' The wind is 0, yet the club colours still change, so the colouring runs on the distance
        ' alone.
        Ui.Shot("0", "0", "250", "0", "0")
        Assert.Equal(Color.White, f.RadioButton1.BackColor)
        Assert.Equal(Color.White, f.RadioButton2.BackColor)
        Assert.Equal(Color.SlateGray, f.RadioButton5.BackColor)
        Assert.Equal(Color.SlateGray, f.RadioButton15.BackColor)
    End Sub

    <Fact>
    Public Sub Job04_LogAppendsOneRowToLogCsvInTheWorkingDirectory()
        ' Box entry 1 with CheckBox2 checked sets the seventh field, which the second click below
        ' brings down to -2.
        Dim f = Ui.Calculator(box:=1, less2:=True)
        Ui.Shot("2", "90", "285.17", "0", "0")
        Dim here = Environment.CurrentDirectory
        ' A fresh folder keeps log.csv empty before the click, so exactly one row can be expected;
        ' the Finally restores the directory for the later tests.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Try
            f.Button1.PerformClick()
            ' The row holds the power entry, the five inputs, the box field, the club, yards,
            ' boxes and a last power figure, in that order.
            Assert.Equal({"35,2,90,285.17,0,0,93,t1w,2.94,1.96,101.7"}, File.ReadAllLines("log.csv"))
            ' With no box entry, CheckBox2 still takes 2 off the 0.
            f.ComboBox1.SelectedIndex = -1
            f.Button1.PerformClick()
            ' The second click appends rather than rewrites, so its row is at index 1.
            Assert.Equal("-2", File.ReadAllLines("log.csv")(1).Split(","c)(6))
        Finally
            Environment.CurrentDirectory = here
        End Try
    End Sub

    <Fact>
    Public Sub Job05_PowerBarShowsAtTheSavedPlaceAndFollowsThePower()
        Dim f = Ui.Calculator()
        ' The saved place is written before the bar opens, because the form is checked to take it
        ' as it shows.
        MySettings.Default.f2x = 300
        MySettings.Default.f2y = 200
        f.CheckBox1.Checked = True
        Dim bar = MyProject.Forms.Form2
        Assert.True(bar.Visible)
        Assert.Same(f, bar.Owner)
        Assert.Equal(New Point(300, 200), bar.Location)
        Ui.Shot("0.001", "0", "275", "0", "0")
        ' With a wind of 0.001 at 275 the dot sits at 348.9, below the 360 that the 100.01% shot
        ' of Job02 gives.
        Assert.Equal(348.9, bar.dot, 1)
        f.CheckBox1.Checked = False
        ' Unchecking disposes the bar, so later reads of MyProject.Forms.Form2 give a new form.
        Assert.True(bar.IsDisposed)
    End Sub

    <Fact>
    Public Sub Job06_CompassDragWritesTheDirection()
        Dim f = Ui.Main()
        f.CheckBox3.Checked = True
        Dim compass = MyProject.Forms.Form3
        Assert.True(compass.Visible)
        Assert.Same(f, compass.Owner)
        Assert.Equal(New Point(MySettings.Default.f3x, MySettings.Default.f3y), compass.Location)
        ' LeftDown moves the real pointer by screen position, so the test waits until the window
        ' manager has put the compass where Location says; otherwise the press lands on another
        ' point.
        Assert.True(Ui.WaitFor(Function() compass.PointToScreen(Point.Empty) = compass.Location))
        Ui.LeftDown(compass, 50, 50)
        ' Presses at (50, 50) and (40, 10) give 135 and 0, so the direction depends on where in
        ' the compass the button goes down.
        Assert.Equal("135", f.TextBox2.Text)
        Ui.LeftDown(compass, 40, 10)
        Assert.Equal("0", f.TextBox2.Text)
        f.CheckBox3.Checked = False
        Assert.True(compass.IsDisposed)
    End Sub

    <Fact>
    Public Sub Job07_RulerPaintsScaleGapAndHalfMarks()
        Dim f = Ui.Calculator()
        f.ComboBox3.SelectedIndex = 5
        Ui.Shot("2", "90", "285.17", "0", "0")
        f.CheckBox5.Checked = True
        f.CheckBox7.Checked = True
        Dim ruler = MyProject.Forms.Form4
        Assert.True(ruler.Visible)
        Using strip As New Bitmap(1024, 40), g = Graphics.FromImage(strip)
            ' Painting into a bitmap 1024 wide puts the centre at x = 512, whatever the real
            ' screen is.
            Ui.Raise(ruler.PictureBox1, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, 1024, 40)))
            ' x = 512, x3 = 12, sign = 1: the first tick right of the centre, the gap of 2.94 at
            ' 511 - 353 - 3, and its half at 511 - 176.5 - 2.
            Assert.Equal(Color.Yellow.ToArgb(), strip.GetPixel(525, 17).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), strip.GetPixel(155, 30).ToArgb())
            ' 511 - 176.5 - 2 = 332.5 falls between two pixels, so either one may carry the
            ' orange.
            Assert.Contains(Color.Orange.ToArgb(), {strip.GetPixel(332, 30).ToArgb(), strip.GetPixel(333, 30).ToArgb()})
        End Using
        f.CheckBox5.Checked = False
        f.CheckBox7.Checked = False
        ' The ruler is checked as disposed only once both boxes are cleared.
        Assert.True(ruler.IsDisposed)
    End Sub

    <Fact>
    Public Sub Job08_ModifierArrowsMoveEachOverlayAndSaveIt()
        Dim f = Ui.Main()
        Dim bar = MyProject.Forms.Form2, compass = MyProject.Forms.Form3, ruler = MyProject.Forms.Form4
        ' The places are taken before the keys, so each move can be checked as a one-pixel step.
        Dim b = bar.Location, c = compass.Location, r = ruler.Location
        ' Each modifier picks one overlay: Shift the bar, Alt the compass, Control the ruler; the
        ' arrow gives the direction.
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.Up Or Keys.Shift))
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.Left Or Keys.Alt))
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.Right Or Keys.Control))
        Assert.Equal(New Point(b.X, b.Y - 1), bar.Location)
        Assert.Equal(New Point(c.X - 1, c.Y), compass.Location)
        Assert.Equal(New Point(r.X + 1, r.Y), ruler.Location)
        With MySettings.Default
            ' The new places are saved at once, without waiting for shutdown.
            Assert.Equal({b.X, b.Y - 1, c.X - 1, c.Y, r.X + 1, r.Y}, {.f2x, .f2y, .f3x, .f3y, .f4x, .f4y})
        End With
    End Sub

    <Fact>
    Public Sub Job09_PagingKeysStepTheScaleAndHomeEndTheOpacity()
        Dim f = Ui.Main()
        ' Index 4 sets the scale to 28, as Job10 checks, so the steps below start from 28.
        f.ComboBox3.SelectedIndex = 4
        Dim ruler = MyProject.Forms.Form4
        ruler.Opacity = 0.5
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.PageUp))
        ' The scale is held in three places (Form1, the ruler and the settings), and one key
        ' updates all three.
        Assert.Equal({29, 29, 29}, {CInt(f.f4xx), CInt(ruler.x3), CInt(MySettings.Default.f4xx)})
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.PageDown))
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.PageDown))
        Assert.Equal({27, 27, 27}, {CInt(f.f4xx), CInt(ruler.x3), CInt(MySettings.Default.f4xx)})
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.Home))
        ' Home raises the opacity by 0.01 and End lowers it by the same: 0.5, then 0.51, then 0.49
        ' after two presses of End.
        Assert.Equal(0.51, ruler.Opacity, 2)
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.End))
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.End))
        Assert.Equal(0.49, ruler.Opacity, 2)
        ' The opacity is saved on each change.
        Assert.Equal(ruler.Opacity, MySettings.Default.f4op)
    End Sub

    <Fact>
    Public Sub Job10_ScreenSizeSetsTheScaleAndTheStripWidth()
        Dim f = Ui.Main()
        f.ComboBox3.SelectedIndex = 4
        Dim ruler = MyProject.Forms.Form4
        ' Besides the scale, the chosen index is saved as the Size setting, 4.
        Assert.Equal({28, 28, 28, 4}, {CInt(f.f4xx), CInt(ruler.x3), CInt(MySettings.Default.f4xx), MySettings.Default.Size})
        Using strip As New Bitmap(1600, 40), g = Graphics.FromImage(strip)
            Ui.Raise(ruler.PictureBox1, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, 1600, 40)))
        End Using
        ' After a paint of a strip 1600 wide, the picture box is 1600 pixels wide.
        Assert.Equal(1600, ruler.PictureBox1.Width)
    End Sub

    <Fact>
    Public Sub Job11_FolderButtonSavesTheChosenFolder()
        Dim f = Ui.Main()
        ' An empty path makes the folder chosen on the first pass visible.
        MySettings.Default.SSpath = ""
        f.TabControl1.SelectedIndex = 1
        Dim home = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Mono's dialog: pick the home folder in its tree and press OK, then open it again and cancel.
        For Each press In {"OK", "Cancel"}
            ' The folder dialog blocks in its own modal loop, so a timer started before the click
            ' drives it from inside that loop.
            Dim driver As New Timer With {.Interval = 200}
            AddHandler driver.Tick,
                Sub()
                    ' Stopping first makes the tick act only once per pass.
                    driver.Stop()
                    ' While it is modal, the dialog is the newest open form.
                    Dim dialog = Application.OpenForms.Cast(Of Form).Last()
                    Dim tree = dialog.Controls.OfType(Of TreeView).Single()
                    If press = "OK" Then tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                    dialog.Controls.OfType(Of Button).First(Function(b) b.Text = press).PerformClick()
                End Sub
            driver.Start()
            f.Button5.PerformClick()
            ' After Cancel the path is still the home folder, so cancelling keeps the earlier
            ' choice.
            Assert.Equal(home, MySettings.Default.SSpath)
            Assert.Equal(home, f.sspath)
        Next
        ' Cleared so that later tests start with no shot folder.
        MySettings.Default.SSpath = ""
    End Sub

    ''' <summary>A 640x480 shot whose crop area is red, with a blue 10x10 corner.</summary>
    Friend Shared Function ShotFolder() As String
        ' A fresh folder holds only this one shot, so the list can be checked exactly.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Using shot As New Bitmap(640, 480), g = Graphics.FromImage(shot)
            g.Clear(Color.Gray)
            ' The red block is the crop area, 86x84 from (548, 380), inside the 640x480 shot.
            g.FillRectangle(Brushes.Red, 548, 380, 86, 84)
            g.FillRectangle(Brushes.Blue, 548, 380, 10, 10)
            ' JPEG is lossy, so the checks on the crop use colour thresholds rather than exact
            ' values.
            shot.Save(Path.Combine(folder, "shot.jpg"), ImageFormat.Jpeg)
        End Using
        Return folder
    End Function

    <Fact>
    Public Sub Job12_CropDrawsTheLastShotsAreaDoubledWithGuides()
        Dim f = Ui.Main()
        f.ComboBox3.SelectedIndex = 0
        ' The guides are off first so that the plain crop can be checked; they are switched on
        ' below.
        f.CheckBox6.Checked = False
        MySettings.Default.SSpath = ShotFolder()
        f.TabControl1.SelectedIndex = 1
        f.Button7.PerformClick()
        ' Button7 lists the shot in ListBox1 with its full path.
        Assert.Equal({Path.Combine(MySettings.Default.SSpath, "shot.jpg")}, f.ListBox1.Items.Cast(Of String)())
        Dim crop = CType(f.PictureBox1.Image, Bitmap)
        ' The 86x84 area, doubled, fills 172x168 from the corner: blue corner, red rest, nothing beyond.
        Assert.True(crop.GetPixel(8, 8).B > 180 AndAlso crop.GetPixel(8, 8).R < 80)
        Assert.True(crop.GetPixel(166, 162).R > 180 AndAlso crop.GetPixel(166, 162).B < 80)
        ' Past 172 pixels across nothing is drawn, so this pixel keeps an alpha of 0.
        Assert.Equal(0, crop.GetPixel(176, 100).A)
        f.CheckBox6.Checked = True
        ' With the guides on, a light-green guide passes through (150, 86).
        Assert.Equal(Color.LightGreen.ToArgb(), CType(f.PictureBox1.Image, Bitmap).GetPixel(150, 86).ToArgb())
        f.CheckBox6.Checked = False
        ' Cleared so that the shot folder does not carry into later tests.
        MySettings.Default.SSpath = ""
    End Sub

    <Fact>
    Public Sub Job13_LeftButtonOnTheCropWritesTheDirection()
        Dim f = Ui.Main()
        ' No shot folder is needed for a press on the crop to set a direction.
        MySettings.Default.SSpath = ""
        f.TabControl1.SelectedIndex = 1
        ' (94, 96) gives 135; RuleTests checks (74, 96) as -135 and (94, 76) as 45, so across
        ' these points x picks the sign and y picks between 45 and 135.
        Ui.LeftDown(f.PictureBox1, 94, 96)
        Assert.Equal("135", f.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub Job14_BoxCheckShowsBoxesOrYardsAndSavesIt()
        Dim f = Ui.Calculator()
        ' Ticking shows boxes and hides yards, unticking does the reverse, and each change is
        ' saved at once.
        f.CheckBox4.Checked = True
        Assert.True(f.Label18.Visible)
        Assert.False(f.Label11.Visible)
        Assert.True(MySettings.Default.Box)
        f.CheckBox4.Checked = False
        Assert.True(f.Label11.Visible)
        Assert.False(f.Label18.Visible)
        Assert.False(MySettings.Default.Box)
    End Sub

    <Fact>
    Public Sub Job15_BoxesTakeNumbersAndEnterWalksThem()
        Dim f = Ui.Calculator()
        ' Each of these characters is blocked by setting Handled; the character is passed as the
        ' failure message.
        For Each c In "a ,/+"
            Dim e As New KeyPressEventArgs(c)
            Ui.Raise(f.TextBox1, "OnKeyPress", e)
            Assert.True(e.Handled, c)
        Next
        ' Digits, minus, dot and backspace are let through.
        For Each c In "09-." & Chr(8)
            Dim e As New KeyPressEventArgs(c)
            Ui.Raise(f.TextBox1, "OnKeyPress", e)
            Assert.False(e.Handled, c)
        Next
        f.TextBox1.Focus()
        Ui.Raise(f.TextBox1, "OnKeyPress", New KeyPressEventArgs(Chr(13)))
        ' Enter in the wind box moves focus to the direction box at once.
        Assert.Same(f.TextBox2, f.ActiveControl)
        f.TextBox5.Focus()
        Ui.Raise(f.TextBox5, "OnKeyPress", New KeyPressEventArgs(Chr(13)))
        ' From the slope box, Enter goes back to the distance box, but only after the message
        ' queue runs, so the test waits.
        Assert.True(Ui.WaitFor(Function() f.ActiveControl Is f.TextBox3))
        f.TextBox4.Text = "123"
        Ui.Raise(f.TextBox4, "OnEnter", EventArgs.Empty)
        ' Entering the height box selects its whole text, here all three characters.
        Assert.Equal(3, f.TextBox4.SelectionLength)
    End Sub

    <Fact>
    Public Sub Job16_WheelPicksTheTab()
        Dim f = Ui.Main()
        MySettings.Default.SSpath = ""
        ' A wheel turn down (negative delta) moves to the next tab, and a turn up returns to the
        ' first.
        Ui.Raise(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
        Assert.Equal(1, f.TabControl1.SelectedIndex)
        Ui.Raise(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Assert.Equal(0, f.TabControl1.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Job17_F10HotKeyActivatesForm1()
        Dim f = Ui.Main()
        Dim other As New Form()
        other.Show()
        ' Another form is activated first so that Form1's activation can be seen.
        other.Activate()
        Assert.True(Ui.WaitFor(Function() Form.ActiveForm Is other))
        Dim wndProc = GetType(draranor.Form1).GetMethod("WndProc", Hidden)
        ' 0x312 is WM_HOTKEY, whose lParam carries the key in its high word and the modifier flags
        ' in its low word; with a modifier of 1, Form1 stays inactive and WaitFor returns False
        ' only after its full second.
        wndProc.Invoke(f, {Message.Create(f.Handle, &H312, IntPtr.Zero, New IntPtr(Keys.F10 << 16 Or 1))})
        Assert.False(Ui.WaitFor(Function() Form.ActiveForm Is f))
        ' The same key with no modifier activates Form1.
        wndProc.Invoke(f, {Message.Create(f.Handle, &H312, IntPtr.Zero, New IntPtr(Keys.F10 << 16))})
        Assert.True(Ui.WaitFor(Function() Form.ActiveForm Is f))
        other.Close()
        ' Closing disposes the default instance, so later tests get a new Form1 through Ui.Main.
        f.Close()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub Job18_SettingsAreSavedWhenTheProgramEnds()
        ' A fresh GUID can come back after Reload only if the shutdown path saved it.
        Dim count = Guid.NewGuid().ToString()
        MySettings.Default.LogCount = count
        GetType(WindowsFormsApplicationBase).GetMethod("OnShutdown", Hidden).Invoke(MyProject.Application, Nothing)
        ' Reload drops the values in memory and reads the stored ones.
        MySettings.Default.Reload()
        Assert.Equal(count, MySettings.Default.LogCount)
    End Sub
End Class
