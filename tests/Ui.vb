Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports draranor.My

''' <summary>
''' Reaches Form1 as the program joins it: the default instances of My.Forms, with events raised
''' through the controls' own On... methods, as Windows Forms raises them.
''' </summary>
Friend Module Ui

    ''' <summary>Form1's default instance, shown, so that its Load has run.</summary>
    Function Main() As draranor.Form1
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Dim f = MyProject.Forms.Form1
        If Not f.Visible Then f.Show()
        Return f
    End Function

    Sub Raise(ByVal target As Object, ByVal name As String, ByVal e As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>Form1 on its calculator tab, with the named club, the box setting, CheckBox2 and power entry 35.</summary>
    Function Calculator(Optional ByVal club As String = "RadioButton1", Optional ByVal box As Integer = 0, Optional ByVal less2 As Boolean = False) As draranor.Form1
        Dim f = Main()
        f.TabControl1.SelectedIndex = 0
        CType(f.TabPage1.Controls(club), RadioButton).Checked = True
        f.ComboBox1.SelectedIndex = box
        f.ComboBox2.SelectedIndex = 0
        f.CheckBox2.Checked = less2
        Return f
    End Function

    ''' <summary>Types the five inputs and leaves the distance box, which reruns every result.</summary>
    Sub Shot(ByVal wind As String, ByVal dir As String, ByVal dist As String, ByVal height As String, ByVal slope As String)
        Dim f = Main()
        f.TextBox1.Text = wind
        f.TextBox2.Text = dir
        f.TextBox3.Text = dist
        f.TextBox4.Text = height
        f.TextBox5.Text = slope
        Raise(f.TextBox3, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>Lets the window manager and the message queue answer, until the condition holds or a second passes.</summary>
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        For i = 1 To 50
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        Next
        Return False
    End Function

    ''' <summary>Puts the pointer on a control's point and presses the left button there.</summary>
    Sub LeftDown(ByVal target As Control, ByVal x As Integer, ByVal y As Integer)
        Cursor.Position = target.PointToScreen(New Drawing.Point(x, y))
        Raise(target, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub
End Module
