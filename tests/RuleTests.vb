Imports System.Drawing
Imports System.Windows.Forms
Imports draranor.My
Imports Xunit

''' <summary>The rules and branches that the jobs rest on.</summary>
Public Class RuleTests

    ''' <summary>A wind of 0.001 leaves the wind-free power showing, to two decimals.</summary>
    <Theory>
    <InlineData("275", "96.92%")>
    <InlineData("260", "92.35%")>
    <InlineData("240", "86.18%")>
    <InlineData("210", "76.53%")>
    Public Sub PowerIsInterpolatedInTheBandOfTheDistance(ByVal dist As String, ByVal shown As String)
        Dim f = Ui.Calculator()
        Ui.Shot("0.001", "0", dist, "0", "0")
        ' With club RadioButton1 and box entry 0, the power rises with the distance, from 76.53%
        ' at 210 up to 96.92% at 275.
        Assert.Equal(shown, f.Label7.Text)
    End Sub

    <Fact>
    Public Sub HeightIsHeldWithinMinus22To16()
        Dim f = Ui.Calculator()
        Ui.Shot("0.001", "0", "250", "30", "0")
        ' A height of 30 lies above 16, so the figure is the one for the held height.
        Assert.Equal("94.81%", f.Label7.Text)
    End Sub

    <Fact>
    Public Sub BoxSettingAndMinus2PickTheDrop()
        Dim f = Ui.Calculator(box:=2)
        Ui.Shot("0.001", "0", "270", "0", "0")
        ' Box entry 2 gives 97.82% at 270, and ticking CheckBox2 gives 98.3% without a new shot,
        ' so the tick reruns the result.
        Assert.Equal("97.82%", f.Label7.Text)
        f.CheckBox2.Checked = True
        Assert.Equal("98.3%", f.Label7.Text)
    End Sub

    <Theory>
    <InlineData(0, "6.22", "5%")>
    <InlineData(2, "48.081", "50%")>
    Public Sub Bi6iWorksOnA0To60ScaleRaisedByTheBoxSetting(ByVal box As Integer, ByVal dist As String, ByVal shown As String)
        Dim f = Ui.Calculator("RadioButton15", box)
        Ui.Shot("0.001", "0", dist, "0", "0")
        ' Box setting 0 with 6.22 gives 5%, and box setting 2 with 48.081 gives 50%.
        Assert.Equal(shown, f.Label7.Text)
    End Sub

    <Theory>
    <InlineData("RadioButton1", "t1w")>
    <InlineData("RadioButton5", "t2w")>
    <InlineData("RadioButton6", "t3w")>
    <InlineData("RadioButton7", "t2i")>
    <InlineData("RadioButton4", "bi1w")>
    <InlineData("RadioButton15", "bi6i")>
    Public Sub EachClubWithABlockShowsAPowerAndNamesItself(ByVal button As String, ByVal club As String)
        Dim f = Ui.Main()
        ' The placeholder is written first, so a figure left over from an earlier test cannot
        ' pass.
        f.Label7.Text = "---%"
        Ui.Calculator(button)
        Ui.Shot("2", "45", "150", "0", "0")
        Assert.NotEqual("---%", f.Label7.Text)
        Assert.Equal(club, f.club)
    End Sub

    <Fact>
    Public Sub NoWindOrNoDistanceLeavesTheFigures()
        Dim f = Ui.Calculator()
        Ui.Shot("2", "90", "285.17", "0", "0")
        ' Zero wind, and then zero distance, each leave the first shot's figures in place.
        Ui.Shot("0", "90", "250", "0", "0")
        Ui.Shot("2", "90", "0", "0", "0")
        Assert.Equal({"100.01%", "2.94y"}, {f.Label7.Text, f.Label11.Text})
    End Sub

    <Fact>
    Public Sub TheRadioButton13WindowStartsAt98()
        Dim f = Ui.Calculator()
        Ui.Shot("0", "0", "110", "0", "0")
        ' 110 lies in this club's window and 50 lies below it.
        Assert.Equal(Color.White, f.RadioButton13.BackColor)
        Ui.Shot("0", "0", "50", "0", "0")
        Assert.Equal(Color.SlateGray, f.RadioButton13.BackColor)
    End Sub

    <Theory>
    <InlineData(74, 96, "-135")>
    <InlineData(94, 76, "45")>
    Public Sub CropDirectionCoversEachSide(ByVal x As Integer, ByVal y As Integer, ByVal direction As String)
        Dim f = Ui.Main()
        MySettings.Default.SSpath = ""
        f.TabControl1.SelectedIndex = 1
        ' Together with (94, 96) giving 135 in Job13, these two points cover the other sides.
        Ui.LeftDown(f.PictureBox1, x, y)
        Assert.Equal(direction, f.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub RulerScaleStopsAt2And255()
        Dim f = Ui.Main()
        ' The scale is set straight to its limit, so the key must not carry it past.
        f.f4xx = 255
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.PageUp))
        Assert.Equal(255, CInt(f.f4xx))
        f.f4xx = 2
        Ui.Raise(f, "OnKeyUp", New KeyEventArgs(Keys.PageDown))
        Assert.Equal(2, CInt(f.f4xx))
    End Sub
End Class
