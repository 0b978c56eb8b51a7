' Main window that fills its inputs from saved application settings, limits typing in five text
' boxes to numeric characters, and uses keyboard shortcuts to nudge and restyle three other forms.
' Load restores the combo selections, a checkbox, a log count, a path, Form4's opacity and a byte
' value, then puts focus on TextBox3. Because KeyPreview is on, KeyUp sees keys pressed anywhere
' on the form. Each key release moves Form2, Form3 or Form4 by one pixel, or changes Form4's
' opacity or byte value, and writes the new value back into settings so the next Load starts from
' it. The f4xx field is shared by Load and KeyUp, and each change is copied into Form4.x3 and into
' settings.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents stsPos As System.Windows.Forms.StatusStrip
    Friend WithEvents tsPos As System.Windows.Forms.ToolStripStatusLabel

#Region "Public Vars"
    Public sspath As String
    Public logcount As String
    ''' <summary>
    ''' Byte copy of the saved value. PageUp stops raising it at 255 and PageDown stops lowering it
    ''' at 2, so Byte arithmetic in KeyUp never overflows.
    ''' </summary>
    Public f4xx As Byte
#End Region

#Region "Private Vars "
    ''' <summary>
    ''' Passed, together with lParam, as the identifier argument to RegisterHotKey during Load.
    ''' </summary>
    Private id As Integer
    Private lParam As IntPtr

#End Region

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lets the form receive KeyUp before the focused child control does, so the nudge
        ' shortcuts work while focus sits in a text box.
        KeyPreview = True

        ' Registers F10 with no modifiers as a hotkey bound to this window's handle, using id.
        Call RegisterHotKey(Handle, Keys.F10, Form1.KeyModifiers.None, id, lParam)

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""

        RadioButton1.Checked = True
        ComboBox1.SelectedIndex = 0
        ' The saved Power and Size values are used directly as list indexes, so they must fall
        ' within the items of ComboBox2 and ComboBox3, or setting SelectedIndex throws.
        ComboBox2.SelectedIndex = My.Settings.Power 'power
        ComboBox3.SelectedIndex = My.Settings.Size 'objectif Size
        CheckBox4.Checked = My.Settings.Box 'objectif
        logcount = My.Settings.LogCount
        sspath = My.Settings.SSpath
        Form4.Opacity = CType(My.Settings.f4op, Single)
        ' Form4.x3 and the local f4xx both start from the same saved byte, so later
        ' PageUp/PageDown steps begin from the value Form4 already has.
        Form4.x3 = My.Settings.f4xx
        f4xx = My.Settings.f4xx
        ' Placeholder text shown until real values are written.
        Label7.Text = "---%"
        Label11.Text = "---y"
        Label18.Text = "--- bx"

        ActiveControl = TextBox3

        ' Exactly one of Label11 and Label18 is visible, chosen by the restored CheckBox4 state.
        If CheckBox4.Checked = True Then
            Label11.Visible = False
            Label18.Visible = True
        Else
            Label18.Visible = False
            Label11.Visible = True
        End If

    End Sub

    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' All three positions are read once, before any branch, and each branch offsets from these
        ' snapshots.
        Dim f2x, f3x, f4x, f2y, f3y, f4y As Integer
        f2x = Form2.Location.X
        f2y = Form2.Location.Y
        f3x = Form3.Location.X
        f3y = Form3.Location.Y
        f4x = Form4.Location.X
        f4y = Form4.Location.Y

        ' For Up, Down and Left the modifiers are checked in the order Shift, Alt, Control, so
        ' Ctrl+Alt+Up moves only Form3, and a plain arrow moves nothing. Example: Form2 at (100,
        ' 200) with Shift+Up moves to (100, 199), and settings f2x/f2y become 100 and 199.
        If e.KeyCode = Keys.Up Then ' UP 38 38
            If e.Shift Then ' Shift
                Form2.Location = New Point(f2x, f2y - 1)
                My.Settings.f2x = Form2.Location.X
                My.Settings.f2y = Form2.Location.Y
            ElseIf e.Alt Then ' ALT
                Form3.Location = New Point(f3x, f3y - 1)
                My.Settings.f3x = Form3.Location.X
                My.Settings.f3y = Form3.Location.Y
            ElseIf e.Control Then
                Form4.Location = New Point(f4x, f4y - 1)
                My.Settings.f4x = Form4.Location.X
                My.Settings.f4y = Form4.Location.Y
            End If
        End If

        If e.KeyCode = Keys.Down Then ' DOWN  40 40
            If e.Shift Then ' Shift
                Form2.Location = New Point(f2x, f2y + 1)
                My.Settings.f2x = Form2.Location.X
                My.Settings.f2y = Form2.Location.Y
            ElseIf e.Alt Then ' ALT
                Form3.Location = New Point(f3x, f3y + 1)
                My.Settings.f3x = Form3.Location.X
                My.Settings.f3y = Form3.Location.Y
            ElseIf e.Control Then
                Form4.Location = New Point(f4x, f4y + 1)
                My.Settings.f4x = Form4.Location.X
                My.Settings.f4y = Form4.Location.Y
            End If
        End If

        If e.KeyCode = Keys.Left Then ' left 37 37
            If e.Shift Then ' Shift
                Form2.Location = New Point(f2x - 1, f2y)
                My.Settings.f2x = Form2.Location.X
                My.Settings.f2y = Form2.Location.Y
            ElseIf e.Alt Then ' ALT
                Form3.Location = New Point(f3x - 1, f3y)
                My.Settings.f3x = Form3.Location.X
                My.Settings.f3y = Form3.Location.Y
            ElseIf e.Control Then
                Form4.Location = New Point(f4x - 1, f4y)
                My.Settings.f4x = Form4.Location.X
                My.Settings.f4y = Form4.Location.Y
            End If
        End If

        ' Here Control is tested before Alt, so Ctrl+Alt+Right moves Form4 rather than Form3.
        If e.KeyCode = Keys.Right Then ' Right 39 39
            If e.Shift Then ' Shift
                Form2.Location = New Point(f2x + 1, f2y)
                My.Settings.f2x = Form2.Location.X
                My.Settings.f2y = Form2.Location.Y
            ElseIf e.Control Then
                Form4.Location = New Point(f4x + 1, f4y)
                My.Settings.f4x = Form4.Location.X
                My.Settings.f4y = Form4.Location.Y
            ElseIf e.Alt Then ' ALT
                Form3.Location = New Point(f3x + 1, f3y)
                My.Settings.f3x = Form3.Location.X
                My.Settings.f3y = Form3.Location.Y
            End If
        End If
        ' Raises f4xx by one and forces Form4 to repaint with it. Example: 254 becomes 255, and
        ' further presses are ignored.
        If e.KeyCode = Keys.Prior Then ' PageUP 
            If f4xx < 255 Then
                f4xx += 1
                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
            End If
        End If

        ' Lowers f4xx by one down to a floor of 2. Example: 3 becomes 2, and further presses do
        ' nothing.
        If e.KeyCode = Keys.Next Then ' PageDN
            If f4xx > 2 Then
                f4xx -= 1
                Form4.x3 = f4xx
                My.Settings.f4xx = f4xx
                Form4.Refresh()
            End If
        End If

        ' Steps Form4's opacity up by 0.01 only while it is below 0.99, then stores whatever value
        ' Form4 reports in settings.
        If e.KeyCode = Keys.Home Then 'Home
            If Form4.Opacity < 0.99 Then
                Form4.Opacity += 0.01
                My.Settings.f4op = Form4.Opacity
            End If
        End If

        If e.KeyCode = Keys.End Then 'END
            ' Steps opacity down by 0.01 while it is above zero. The value read back from Form4 is
            ' saved, so the setting follows what the form actually holds.
            If Form4.Opacity > 0 Then
                Form4.Opacity -= 0.01
                My.Settings.f4op = Form4.Opacity
            End If
        End If
    End Sub

#Region "TextBox keystrok"

    ''' <summary>
    ''' Handles Click as well as Enter, so clicking into a box that already has focus still selects
    ''' its whole text for overtyping.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.Click, TextBox1.Enter
        TextBox1.SelectAll()
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter behaves like Tab: focus moves to the next control in tab order, including nested
        ' controls and wrapping at the end. The key is marked handled so the text box does not
        ' process it.
        If e.KeyChar = Chr(13) Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
        ' Rejects space through comma, '/', and anything above '9', which leaves digits, '-', '.'
        ' and control keys such as Backspace and Enter. Example: '+' beeps and is dropped, while
        ' '7' and '.' are accepted.
        If (e.KeyChar >= " "c And e.KeyChar < "-"c) Or e.KeyChar > "9"c Or e.KeyChar = "/"c Then
            Beep()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.Click, TextBox2.Enter
        TextBox2.SelectAll()
    End Sub
    ''' <summary>
    ''' Same Enter and character rules as TextBox1.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
        If (e.KeyChar >= " "c And e.KeyChar < "-"c) Or e.KeyChar > "9"c Or e.KeyChar = "/"c Then
            Beep()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox3.Click, TextBox3.Enter
        TextBox3.SelectAll()
    End Sub
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
        If (e.KeyChar >= " "c And e.KeyChar < "-"c) Or e.KeyChar > "9"c Or e.KeyChar = "/"c Then
            Beep()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox4.Click, TextBox4.Enter
        TextBox4.SelectAll()
    End Sub
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
        If (e.KeyChar >= " "c And e.KeyChar < "-"c) Or e.KeyChar > "9"c Or e.KeyChar = "/"c Then
            Beep()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox5.Click, TextBox5.Enter
        TextBox5.SelectAll()
    End Sub
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox5.KeyPress
        ' Unlike the other four boxes, Enter here sends focus back to TextBox3, the control
        ' focused at Load, and the key is not marked handled.
        If e.KeyChar = Chr(13) Then
            TextBox3.Focus()
        End If
        ' Same character filter as the other boxes, so only digits, '-', '.' and control keys
        ' reach the text.
        If (e.KeyChar >= " "c And e.KeyChar < "-"c) Or e.KeyChar > "9"c Or e.KeyChar = "/"c Then
            Beep()
            e.Handled = True
        End If
    End Sub
#End Region

End Class
