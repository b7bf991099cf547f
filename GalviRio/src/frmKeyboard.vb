''' <summary>
''' Provides an on-screen touch keyboard that edits one text box and hands the result back to the
''' caller. Each character key carries the text it types in its Tag, which ChangCase rewrites
''' whenever caps or shift is toggled, and one shared click handler pastes that Tag at the caret.
''' The prompt and starting text are read from KeyPadHead and KeyPadEntry when the form is shown.
''' Enter writes the edited text back to KeyPadEntry and closes with OK, while the cancel labels or
''' the inactivity timer close with Cancel. Pressed keys are lit briefly through a one-item queue
''' that tmrButtonHighlight clears.
''' </summary>
Public Class frmKeyboard

    Public Entry As String = ""
    Public PassEntered As String = ""
    ''' <summary>
    ''' Holds the key currently lit by KeyBlink; because KeyBlink unblinks before it enqueues, the
    ''' queue never holds more than one button.
    ''' </summary>
    Private Blinkeys As Queue = New Queue

    ''' <summary>
    ''' The caller sets this before showing the form to mask typed characters with asterisks. It is
    ''' reset to False on Enter, Cancel and close, so it must be set again for every showing.
    ''' </summary>
    Public isPassword As Boolean = False

    ''' <summary>
    ''' caps uppercases letters only, while shift also switches the digit and punctuation keys to
    ''' their shifted symbols.
    ''' </summary>
    Dim caps As Boolean = False
    Dim shift As Boolean = False

    ''' <summary>
    ''' Counts tmrTimeout ticks since the form was shown, a key was pressed or the case last changed.
    ''' </summary>
    Dim formTimeout As Long = 0


    'Boddy of subs
    Private Sub Tb_tilde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_tilde.Click, tb_1.Click, tb_2.Click, tb_3.Click, tb_4.Click, tb_5.Click, tb_6.Click, tb_7.Click, tb_8.Click, tb_9.Click, tb_0.Click, tb_equal.Click, tb_dash.Click, tb_q.Click, tb_w.Click, tb_e.Click, tb_r.Click, tb_t.Click, tb_y.Click, tb_u.Click, tb_i.Click, tb_o.Click, tb_p.Click, tb_lbracket.Click, tb_rbracket.Click, tb_backslash.Click, tb_a.Click, tb_s.Click, tb_d.Click, tb_f.Click, tb_g.Click, tb_h.Click, tb_j.Click, tb_k.Click, tb_l.Click, tb_semicolon.Click, tb_apostrophe.Click, tb_z.Click, tb_x.Click, tb_c.Click, tb_v.Click, tb_b.Click, tb_n.Click, tb_m.Click, tb_comma.Click, tb_period.Click, tb_slash.Click
        ' Paste replaces any selected text with the key's Tag, so typing over a selection
        ' overwrites it; the Tag is whatever ChangCase last assigned.
        txtEntry.Paste(sender.Tag.ToString)
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub

    ''' <summary>
    ''' Double clicks run the same steps, so a quick second tap on a key still types a second
    ''' character instead of being lost.
    ''' </summary>
    Private Sub Tb_tilde_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_tilde.DoubleClick, tb_1.DoubleClick, tb_2.DoubleClick, tb_3.DoubleClick, tb_4.DoubleClick, tb_5.DoubleClick, tb_6.DoubleClick, tb_7.DoubleClick, tb_8.DoubleClick, tb_9.DoubleClick, tb_0.DoubleClick, tb_equal.DoubleClick, tb_dash.DoubleClick, tb_q.DoubleClick, tb_w.DoubleClick, tb_e.DoubleClick, tb_r.DoubleClick, tb_t.DoubleClick, tb_y.DoubleClick, tb_u.DoubleClick, tb_i.DoubleClick, tb_o.DoubleClick, tb_p.DoubleClick, tb_lbracket.DoubleClick, tb_rbracket.DoubleClick, tb_backslash.DoubleClick, tb_a.DoubleClick, tb_s.DoubleClick, tb_d.DoubleClick, tb_f.DoubleClick, tb_g.DoubleClick, tb_h.DoubleClick, tb_j.DoubleClick, tb_k.DoubleClick, tb_l.DoubleClick, tb_semicolon.DoubleClick, tb_apostrophe.DoubleClick, tb_z.DoubleClick, tb_x.DoubleClick, tb_c.DoubleClick, tb_v.DoubleClick, tb_b.DoubleClick, tb_n.DoubleClick, tb_m.DoubleClick, tb_comma.DoubleClick, tb_period.DoubleClick, tb_slash.DoubleClick
        txtEntry.Paste(sender.Tag.ToString)
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub

    Private Sub Tb_backspace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_backspace.Click, tb_backspace.DoubleClick
        Dim f As String = ""
        Dim b As String = ""
        Dim i As Integer = Me.txtEntry.SelectionStart

        ' Mid is 1-based while SelectionStart is 0-based, so this removes the single character
        ' just before the caret. With text abcd and caret 2, f is a and b is cd, so the text
        ' becomes acd and the caret moves to 1. Any selection length is ignored and collapsed.
        If Len(Me.txtEntry.Text) > 0 And Me.txtEntry.SelectionStart > 0 Then
            f = Mid(Me.txtEntry.Text, 1, i - 1)
            b = Mid(Me.txtEntry.Text, i + 1)
            Me.txtEntry.Text = f + b
            Me.txtEntry.SelectionStart = i - 1
            Me.txtEntry.SelectionLength = 0
        End If

        Me.txtEntry.Focus()
        KeyBlink(sender)

    End Sub

    Private Sub Tb_space_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_space.Click, tb_space.DoubleClick
        txtEntry.Paste(" ")
        Me.txtEntry.Focus()
        KeyBlink(sender)
    End Sub

    Private Sub Tb_caps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_caps.Click
        If Not caps Then
            caps = True
        Else
            caps = False
        End If
        ' The key's highlight serves as the caps indicator; it does not go through KeyBlink, so it
        ' stays lit until caps is toggled off.
        tb_caps.highlight = caps
        ChangCase()
    End Sub

    ''' <summary>
    ''' Both shift keys share one state and light together. Shift stays on after a key is typed,
    ''' until a shift key is pressed again.
    ''' </summary>
    Private Sub Tb_shiftleft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_shiftleft.Click, tb_shiftright.Click
        If Not shift Then
            shift = True
        Else
            shift = False
        End If
        tb_shiftleft.highlight = shift
        tb_shiftright.highlight = shift
        ChangCase()
    End Sub

    ''' <summary>
    ''' Rewrites every character key's Tag from the current caps and shift flags. Letters are
    ''' uppercase when either flag is set, so caps plus shift still gives A rather than a. Symbols
    ''' follow shift alone, so with only caps on the 1 key still types 1.
    ''' </summary>
    Sub ChangCase()
        If shift Then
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

        If caps Or shift Then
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
        formTimeout = 0
    End Sub

    Sub KeyBlink(ByVal s As TouchButton)
        ' Stopping the timer before re-enabling it restarts the highlight interval, so the new key
        ' stays lit for a full tick.
        tmrButtonHighlight.Enabled = False
        ' Clears the previous key's highlight first, so only the latest key is lit.
        Unblink()
        Blinkeys.Enqueue(s)
        s.highlight = True
        tmrButtonHighlight.Enabled = True
        formTimeout = 0
    End Sub

    ''' <summary>
    ''' Runs after the highlight interval. The timer stays enabled, and later ticks find the queue
    ''' empty and do nothing.
    ''' </summary>
    Private Sub TmrBlink_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrButtonHighlight.Tick
        Unblink()
    End Sub

    Sub Unblink()
        If Blinkeys.Count > 0 Then
            Dim t As TouchButton = Blinkeys.Dequeue
            t.highlight = False
        End If
    End Sub

    Private Sub Tb_enter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_enter.Click
        ' The result is set before closing so the caller gets OK and can then read the edited text
        ' from KeyPadEntry.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        KeyPadEntry = txtEntry.Text
        isPassword = False
        Me.Close()
    End Sub

    Private Sub LblCancel_Click(sender As Object, e As EventArgs) Handles lblCancel.Click, lblCancel2.Click
        Cancel()
    End Sub

    Sub Cancel()
        isPassword = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub FrmKeyboard_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Stopping tmrTimeout here keeps a pending tick from calling Cancel on a form that has
        ' already closed.
        tmrTimeout.Enabled = False
        isPassword = False
    End Sub

    Private Sub FrmKeyboard_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub FrmKeyboard_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        formTimeout = 0
        ' A PasswordChar of NullChar turns masking off, so the text box shows plain text when
        ' isPassword is False.
        If isPassword Then
            txtEntry.PasswordChar = "*"c
        Else
            txtEntry.PasswordChar = ControlChars.NullChar
        End If

        tmrTimeout.Enabled = True
        lblPrompt.Text = KeyPadHead
        txtEntry.Text = KeyPadEntry
        ' Places the caret after the existing text, so new keys append to it rather than insert at
        ' the start.
        txtEntry.SelectionStart = Len(txtEntry.Text)
        txtEntry.SelectionLength = 0
        txtEntry.Focus()
    End Sub

    Private Sub Tb_home_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_home.Click
        txtEntry.SelectionStart = 0
        txtEntry.SelectionLength = 0
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub

    Private Sub Tb_end_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_end.Click
        txtEntry.SelectionStart = Len(txtEntry.Text)
        txtEntry.SelectionLength = 0
        txtEntry.Focus()
        KeyBlink(sender)
    End Sub

    Private Sub Tb_right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_right.Click, tb_right.DoubleClick
        ' Errors from moving the caret are skipped and execution carries on, so KeyBlink still
        ' runs.
        On Error Resume Next
        With txtEntry
            ' The length check keeps the caret from moving past the end of the text.
            If .SelectionStart < Len(txtEntry.Text) Then
                .SelectionStart += 1
            End If
            .SelectionLength = 0
            .Focus()
        End With
        KeyBlink(sender)
    End Sub

    Private Sub Tb_left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_left.Click, tb_left.DoubleClick
        On Error Resume Next
        With txtEntry
            ' The zero check keeps SelectionStart from being set to a negative value at the start
            ' of the text.
            If .SelectionStart > 0 Then
                .SelectionStart = .SelectionStart - 1
            End If
            .SelectionLength = 0
            .Focus()
        End With
        KeyBlink(sender)

    End Sub

    Private Sub TmrTimeout_Tick(sender As Object, e As System.EventArgs) Handles tmrTimeout.Tick
        formTimeout += 1
        ' tmrTimeout ticks every 1000 ms, so Cancel runs on the 31st tick after the last reset,
        ' about 31 seconds. Shown, KeyBlink and ChangCase set the count back to zero.
        If formTimeout > 30 Then
            Cancel()
        End If
    End Sub
End Class
