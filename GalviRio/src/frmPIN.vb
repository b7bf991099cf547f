''' <summary>
''' Provides an on-screen touch keyboard for editing a line of text. Each character key holds its
''' output text in its Tag, and a tap pastes that text at the caret. The caps and shift toggles
''' rewrite those Tags through ChangCase. KeyBlink lights the tapped key until the next
''' highlight-timer tick. On show, the prompt and starting text come from the shared KeyPadHead and
''' KeyPadEntry, and Enter writes the edited text back to KeyPadEntry and closes with OK. Cancel, or
''' about 30 idle ticks of the timeout timer, closes with Cancel.
''' </summary>
Public Class frmPIN
    ''' <summary>
    ''' Holds the key that is currently lit; KeyBlink clears the old key before it adds a new one,
    ''' so the queue holds at most one button.
    ''' </summary>
    Dim Blinkeys As New Queue
    ''' <summary>
    ''' Caps and shift are independent toggles that ChangCase reads together; shift stays on after a
    ''' key is typed until it is tapped again.
    ''' </summary>
    Dim caps As Boolean = False
    Dim shift As Boolean = False
    ''' <summary>
    ''' Counts timeout-timer ticks since the last activity. Shown, KeyBlink and ChangCase reset it
    ''' to 0.
    ''' </summary>
    Dim formTimeout As Long = 0
    Public Entry As String = ""

    Public PassEntered As String = ""


    ''' <summary>
    ''' Types the key's current Tag at the caret, replacing any selection. The Tag reflects the caps
    ''' and shift state set by ChangCase.
    ''' </summary>
    Private Sub tb_tilde_Click(sender As Object, e As EventArgs) Handles tb_tilde.Click, tb_1.Click, tb_2.Click, tb_3.Click, tb_4.Click, tb_5.Click, tb_6.Click, tb_7.Click, tb_8.Click, tb_9.Click, tb_0.Click, tb_dash.Click, tb_equal.Click, tb_lbracket.Click, tb_rbracket.Click, tb_backslash.Click, tb_semicolon.Click, tb_apostrophe.Click,
        tb_comma.Click, tb_period.Click, tb_slash.Click,
        tb_q.Click, tb_w.Click, tb_e.Click, tb_r.Click, tb_t.Click, tb_y.Click, tb_u.Click, tb_i.Click, tb_o.Click, tb_p.Click,
        tb_a.Click, tb_s.Click, tb_d.Click, tb_f.Click, tb_g.Click, tb_h.Click, tb_j.Click, tb_k.Click, tb_l.Click,
        tb_z.Click, tb_x.Click, tb_c.Click, tb_v.Click, tb_b.Click, tb_n.Click, tb_m.Click
        txtEntry.Paste(sender.Tag.ToString())
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub

    ''' <summary>
    ''' Does the same as a single tap, so the second tap of a quick pair, which arrives as a double
    ''' click, still types its character.
    ''' </summary>
    Private Sub tb_tilde_DoubleClick(sender As Object, e As EventArgs) Handles tb_tilde.DoubleClick, tb_1.DoubleClick, tb_2.DoubleClick, tb_3.DoubleClick, tb_4.DoubleClick, tb_5.DoubleClick, tb_6.DoubleClick, tb_7.DoubleClick, tb_8.DoubleClick, tb_9.DoubleClick, tb_0.DoubleClick, tb_dash.DoubleClick, tb_equal.DoubleClick, tb_lbracket.DoubleClick, tb_rbracket.DoubleClick, tb_backslash.DoubleClick, tb_semicolon.DoubleClick, tb_apostrophe.DoubleClick,
        tb_comma.DoubleClick, tb_period.DoubleClick, tb_slash.DoubleClick,
        tb_q.DoubleClick, tb_w.DoubleClick, tb_e.DoubleClick, tb_r.DoubleClick, tb_t.DoubleClick, tb_y.DoubleClick, tb_u.DoubleClick, tb_i.DoubleClick, tb_o.DoubleClick, tb_p.DoubleClick,
        tb_a.DoubleClick, tb_s.DoubleClick, tb_d.DoubleClick, tb_f.DoubleClick, tb_g.DoubleClick, tb_h.DoubleClick, tb_j.DoubleClick, tb_k.DoubleClick, tb_l.DoubleClick,
        tb_z.DoubleClick, tb_x.DoubleClick, tb_c.DoubleClick, tb_v.DoubleClick, tb_b.DoubleClick, tb_n.DoubleClick, tb_m.DoubleClick
        txtEntry.Paste(sender.Tag.ToString())
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub

    Private Sub tb_backspace_Click(sender As Object, e As EventArgs) Handles tb_backspace.Click, tb_backspace.DoubleClick
        'backsapce 1 char
        Dim begstr As String = ""
        Dim endstr As String = ""
        Dim pos As Integer

        ' SelectionStart is 0-based and Mid is 1-based, so this removes the character just before
        ' the caret. For "abcd" with the caret at 2, begstr is "a", endstr is "cd", the text
        ' becomes "acd" and the caret moves to 1. A selection is collapsed, not deleted.
        pos = txtEntry.SelectionStart
        'check if the length is greater than 0 and we are not already at beginning of entry.
        If Len(txtEntry.Text) > 0 And txtEntry.SelectionStart > 0 Then
            begstr = Mid(txtEntry.Text, 1, pos - 1)
            endstr = Mid(txtEntry.Text, (pos) + 1)
            txtEntry.Text = begstr & endstr
            txtEntry.SelectionStart = pos - 1
            txtEntry.SelectionLength = 0
        End If
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub
    Private Sub tb_space_Click(sender As Object, e As EventArgs) Handles tb_space.Click, tb_space.DoubleClick
        'replicate what the old form did. Add actual space, not literal space. 
        txtEntry.Paste(" ")
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub
    ''' <summary>
    ''' Caps affects only letters; the number and symbol row follows shift alone.
    ''' </summary>
    Private Sub tb_caps_Click(sender As Object, e As EventArgs) Handles tb_caps.Click
        If caps = False Then
            caps = True
        Else
            caps = False
        End If
        tb_caps.highlight = caps
        ChangCase()
    End Sub
    ''' <summary>
    ''' Both shift keys share one flag and are highlighted together.
    ''' </summary>
    Private Sub tb_shiftleft_Click(sender As Object, e As EventArgs) Handles tb_shiftleft.Click, tb_shiftright.Click
        If shift = False Then
            shift = True
        Else
            shift = False
        End If
        tb_shiftleft.highlight = shift
        tb_shiftright.highlight = shift
        ChangCase()
    End Sub

    ''' <summary>
    ''' Rebuilds every character key's Tag from the current flags, so it must run after any change
    ''' to caps or shift.
    ''' </summary>
    Sub ChangCase()
        'this should change the case of the keys
        If shift = True Then
            tb_tilde.Tag = "~"
            tb_1.Tag = "!"
            tb_2.Tag = "@"
            tb_3.Tag = "#"
            tb_4.Tag = "$"
            tb_5.Tag = "%"
            tb_6.Tag = "^"
            tb_7.Tag = "&"
            tb_8.Tag = "*"
            tb_9.Tag = "("
            tb_0.Tag = ")"
            tb_dash.Tag = "_"
            tb_equal.Tag = "+"
            tb_lbracket.Tag = "{"
            tb_rbracket.Tag = "}"
            tb_backslash.Tag = "|"
            tb_semicolon.Tag = ":"
            tb_apostrophe.Tag = """"
            tb_comma.Tag = "<"
            tb_period.Tag = ">"
            tb_slash.Tag = "?"
        Else
            tb_tilde.Tag = "`"
            tb_1.Tag = "1"
            tb_2.Tag = "2"
            tb_3.Tag = "3"
            tb_4.Tag = "4"
            tb_5.Tag = "5"
            tb_6.Tag = "6"
            tb_7.Tag = "7"
            tb_8.Tag = "8"
            tb_9.Tag = "9"
            tb_0.Tag = "0"
            tb_dash.Tag = "-"
            tb_equal.Tag = "="
            tb_lbracket.Tag = "["
            tb_rbracket.Tag = "]"
            tb_backslash.Tag = "\"
            tb_semicolon.Tag = ";"
            tb_apostrophe.Tag = "'"
            tb_comma.Tag = ","
            tb_period.Tag = "."
            tb_slash.Tag = "/"
        End If

        ' Letters are upper case when either flag is set, so caps plus shift still gives capitals.
        If (caps Or shift) Then
            tb_q.Tag = "Q"
            tb_w.Tag = "W"
            tb_e.Tag = "E"
            tb_r.Tag = "R"
            tb_t.Tag = "T"
            tb_y.Tag = "Y"
            tb_u.Tag = "U"
            tb_i.Tag = "I"
            tb_o.Tag = "O"
            tb_p.Tag = "P"
            tb_a.Tag = "A"
            tb_s.Tag = "S"
            tb_d.Tag = "D"
            tb_f.Tag = "F"
            tb_g.Tag = "G"
            tb_h.Tag = "H"
            tb_j.Tag = "J"
            tb_k.Tag = "K"
            tb_l.Tag = "L"
            tb_z.Tag = "Z"
            tb_x.Tag = "X"
            tb_c.Tag = "C"
            tb_v.Tag = "V"
            tb_b.Tag = "B"
            tb_n.Tag = "N"
            tb_m.Tag = "M"
        Else
            tb_q.Tag = "q"
            tb_w.Tag = "w"
            tb_e.Tag = "e"
            tb_r.Tag = "r"
            tb_t.Tag = "t"
            tb_y.Tag = "y"
            tb_u.Tag = "u"
            tb_i.Tag = "i"
            tb_o.Tag = "o"
            tb_p.Tag = "p"
            tb_a.Tag = "a"
            tb_s.Tag = "s"
            tb_d.Tag = "d"
            tb_f.Tag = "f"
            tb_g.Tag = "g"
            tb_h.Tag = "h"
            tb_j.Tag = "j"
            tb_k.Tag = "k"
            tb_l.Tag = "l"
            tb_z.Tag = "z"
            tb_x.Tag = "x"
            tb_c.Tag = "c"
            tb_v.Tag = "v"
            tb_b.Tag = "b"
            tb_n.Tag = "n"
            tb_m.Tag = "m"
        End If
        ' Counts a case change as activity for the idle timeout.
        formTimeout = 0
    End Sub
    ''' <summary>
    ''' Lights the tapped key and counts the tap as activity for the idle timeout.
    ''' </summary>
    Sub KeyBlink(s As TouchButton)
        formTimeout = 0
        ' Disabling and then re-enabling the timer restarts its interval, so the new highlight
        ' stays on for a full period.
        tmrButtonHighlight.Enabled = False
        unblink() ' don't queue up more than 1 key highlight
        'keypad timer is enabled explicitly. Set the current key highlight and push the key to the queue.
        Blinkeys.Enqueue(s)
        s.highlight = True

        tmrButtonHighlight.Enabled = True
    End Sub
    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrButtonHighlight.Tick
        unblink()
    End Sub
    ''' <summary>
    ''' Turns off the highlight of the queued key. The timer keeps ticking afterwards, and on an
    ''' empty queue this does nothing.
    ''' </summary>
    Sub unblink()
        If Blinkeys.Count > 0 Then
            CType(Blinkeys.Dequeue, TouchButton).highlight = False
        End If
    End Sub
    ''' <summary>
    ''' Enter is the only path that copies the edited text back to KeyPadEntry; Cancel and the
    ''' timeout leave it unchanged.
    ''' </summary>
    Private Sub tb_enter_Click(sender As Object, e As EventArgs) Handles tb_enter.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        KeyPadEntry = txtEntry.Text
        Me.Close()
    End Sub

    Private Sub lblCancel_Click(sender As Object, e As EventArgs) Handles lblCancel.Click, lblCancel2.Click
        Me.Cancel()
    End Sub

    ''' <summary>
    ''' Public, so other code can dismiss the keyboard with a Cancel result.
    ''' </summary>
    Public Sub Cancel()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stops the idle timer so it cannot call Cancel again once the form has closed.
    ''' </summary>
    Private Sub frmPIN_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        tmrTimeout.Enabled = False
    End Sub
    Private Sub frmKeyboard_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Starts the idle count at zero each time the form appears, then loads the prompt and the
    ''' current value.
    ''' </summary>
    Private Sub frmKeyboard_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        formTimeout = 0
        ' Use the TW timeout to kill the form
        tmrTimeout.Enabled = True

        lblPrompt.Text = KeyPadHead
        txtEntry.Text = KeyPadEntry
        ' set focus to end of text
        txtEntry.SelectionStart = Len(txtEntry.Text)
        txtEntry.SelectionLength = 0
        txtEntry.Focus()
    End Sub
    Private Sub tb_home_Click(sender As Object, e As EventArgs) Handles tb_home.Click
        txtEntry.SelectionStart = 0
        txtEntry.SelectionLength = 0
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub
    Private Sub tb_end_Click(sender As Object, e As EventArgs) Handles tb_end.Click
        txtEntry.SelectionStart = Len(txtEntry.Text)
        txtEntry.SelectionLength = 0
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub
    ''' <summary>
    ''' Moves the caret one place right, clamped at the end of the text, and drops any selection.
    ''' </summary>
    Private Sub tb_right_Click(sender As Object, e As EventArgs) Handles tb_right.Click, tb_right.DoubleClick
        On Error Resume Next
        With txtEntry
            If .SelectionStart < Len(txtEntry.Text) Then
                .SelectionStart = .SelectionStart + 1
            End If
            .SelectionLength = 0
            .Focus()
        End With
        KeyBlink(sender)
    End Sub
    ''' <summary>
    ''' Moves the caret one place left, clamped at 0, and drops any selection.
    ''' </summary>
    Private Sub tb_left_Click(sender As Object, e As EventArgs) Handles tb_left.Click, tb_left.DoubleClick
        On Error Resume Next
        With txtEntry
            If .SelectionStart > 0 Then
                .SelectionStart = .SelectionStart - 1
            End If
            .SelectionLength = 0
            .Focus()
        End With
        KeyBlink(sender)
    End Sub

    ''' <summary>
    ''' Each tick without activity adds one. Any key tap or case change resets the count, so only an
    ''' unbroken idle run cancels the form.
    ''' </summary>
    Private Sub tmrTimeout_Tick(sender As Object, e As EventArgs) Handles tmrTimeout.Tick
        formTimeout += 1

        ' Cancels on the 31st idle tick, when the count first exceeds 30.
        If formTimeout > 30 Then
            Me.Cancel()
        End If
    End Sub
End Class
