''' <summary>
''' Drives seven output lines through FrmDelcom.WriteX7, either by playing timed step patterns or by
''' switching single lines. Each pattern is a list of strings in Seq, where a Y at character n turns
''' on line n. The button handlers and the public Desense methods fill Seq and set tmrPulse's
''' interval. SeqStart then writes the first step at once, and each timer tick writes the next one.
''' An empty entry ends the run, stops the timer and turns all lines off, while the MagnetM methods
''' change one bit of the last written value.
''' </summary>
Public Class frmDelcomX7
	''' <summary>
	''' Step patterns, read from index 0 until an empty entry. Each sequence must end with one, or
	''' steps left over from an older, longer sequence would play.
	''' </summary>
	Dim Seq(200) As String
	Dim SeqIndex As Integer = 0
	Dim SeqGo As Boolean = False
	Public SequenceDone As Boolean = True
	''' <summary>
	''' Next free slot for SeqAdd. It is reset only by SeqClear.
	''' </summary>
	Dim IndexAdder As Integer = 0

	Private Sub BtnMed_Click(sender As Object, e As EventArgs) Handles btnMed1.Click
		Seq(0) = "Y------"
		Seq(1) = "-Y-----"
		Seq(2) = "--Y----"
		Seq(3) = "---Y---"
		Seq(4) = "----Y--"
		Seq(5) = "-----Y-"
		Seq(6) = "------Y"
		Seq(7) = "-------"
		Seq(8) = ""
		tmrPulse.Interval = 100
		SeqStart()
	End Sub

	Private Sub TmrPulse_Tick(sender As Object, e As EventArgs) Handles tmrPulse.Tick
		' Shows the interval in use, then advances one step.
		lblMilliseconds.Text = tmrPulse.Interval & " Milliseconds"
		SeqNext()
	End Sub

	Private Sub SeqStart()
		'Called to begin a sequence
		SequenceDone = False
		SeqGo = True
		SeqIndex = 0
		tmrPulse.Enabled = True
		' Writing the first step here makes it take effect at once instead of one interval later.
		SeqNext()
	End Sub

	Private Sub SeqNext()
		'Sets the next state based on the current sequence
		If SeqGo Then
			Dim s As String = Seq(SeqIndex)
			Dim u As UInt32
			' An entry containing S (any case) marks the sequence done and is skipped, so the
			' following entry is written in this same tick.
			If InStr(s.ToUpper, "S") Then 'If S is present, sequence is done
				SequenceDone = True
				SeqIndex += 1
				s = Seq(SeqIndex)
			End If

			' A step with no Y, such as "-------", drives no line, so the work counts as done even
			' though the timer runs on to the terminator.
			If InStr(s, "Y") = 0 Then
				SequenceDone = True 'Chk for work done
			End If

			' Empty entry: stop and rewind. It still falls through to the write below, where
			' SeqToPortVal returns 0, so &HFF is written and every line goes off.
			If s = "" Then 'challenge to set the end of the sequence, must have an ending set
				SeqIndex = 0
				SequenceDone = True
				SeqGo = False
				tmrPulse.Enabled = False
			End If
			' Outputs are active low, so a Y clears its bit. For "-----Y-", SeqToPortVal gives
			' &H20, and &HFF - &H20 = &HDF.
			u = &HFF - SeqToPortVal(s)
			FrmDelcom.WriteX7(u)
			SeqIndex += 1

		End If
	End Sub

	''' <summary>
	''' Uses the same active-low rule as SeqNext: True clears bit 0 of the last written value to
	''' turn M1 on, and False sets it, keeping the other bits. M2 to M7 do the same for bits 1 to 6.
	''' </summary>
	Public Sub MagnetM1(ByVal b As Boolean)
		Dim u As UInt32 = FrmDelcom.WriteX7_LastVal And &HFE
		If b = False Then u = FrmDelcom.WriteX7_LastVal Or &H1
		FrmDelcom.WriteX7(u)
	End Sub

	Public Sub MagnetM2(ByVal b As Boolean)
		Dim u As UInt32 = FrmDelcom.WriteX7_LastVal And &HFD
		If b = False Then u = FrmDelcom.WriteX7_LastVal Or &H2
		FrmDelcom.WriteX7(u)
	End Sub

	Public Sub MagnetM3(ByVal b As Boolean)
		Dim u As UInt32 = FrmDelcom.WriteX7_LastVal And &HFB
		If b = False Then u = FrmDelcom.WriteX7_LastVal Or &H4
		FrmDelcom.WriteX7(u)
	End Sub

	Public Sub MagnetM4(ByVal b As Boolean)
		Dim u As UInt32 = FrmDelcom.WriteX7_LastVal And &HF7
		If b = False Then u = FrmDelcom.WriteX7_LastVal Or &H8
		FrmDelcom.WriteX7(u)
	End Sub

	Public Sub MagnetM5(ByVal b As Boolean)
		Dim u As UInt32 = FrmDelcom.WriteX7_LastVal And &HEF
		If b = False Then u = FrmDelcom.WriteX7_LastVal Or &H10
		FrmDelcom.WriteX7(u)
	End Sub

	Public Sub MagnetM6(ByVal b As Boolean)
		Dim u As UInt32 = FrmDelcom.WriteX7_LastVal And &HDF
		If b = False Then u = FrmDelcom.WriteX7_LastVal Or &H20
		FrmDelcom.WriteX7(u)
	End Sub
	Public Sub MagnetM7(ByVal b As Boolean)
		Dim u As UInt32 = FrmDelcom.WriteX7_LastVal And &HBF
		If b = False Then u = FrmDelcom.WriteX7_LastVal Or &H40
		FrmDelcom.WriteX7(u)
	End Sub

	''' <summary>
	''' Character n (1 to 7) being Y sets bit n-1, so "Y---Y--" gives &amp;H11. Mid returns an empty
	''' string past the end, so shorter strings leave the high bits clear, and characters after the
	''' seventh are ignored.
	''' </summary>
	Private Function SeqToPortVal(s As String) As UInt32
		'Converts a string like "Y---Y0-" to a the binary value that should be returned to the port
		Dim u As UInt32 = &H0
		If s = "" Then
			Return u
		End If
		Try
			If Mid(s, 1, 1) = "Y" Then u = u Or &H1
			If Mid(s, 2, 1) = "Y" Then u = u Or &H2
			If Mid(s, 3, 1) = "Y" Then u = u Or &H4
			If Mid(s, 4, 1) = "Y" Then u = u Or &H8
			If Mid(s, 5, 1) = "Y" Then u = u Or &H10
			If Mid(s, 6, 1) = "Y" Then u = u Or &H20
			If Mid(s, 7, 1) = "Y" Then u = u Or &H40

		Catch ex As Exception

		End Try

		Return u
	End Function

	Private Sub BtnSlow_Click(sender As Object, e As EventArgs) Handles btnSlow.Click
		Seq(0) = "Y------"
		Seq(1) = "-Y-----"
		Seq(2) = "--Y----"
		Seq(3) = "---Y---"
		Seq(4) = "----Y--"
		Seq(5) = "-----Y-"
		Seq(6) = "------Y"
		Seq(7) = "-------"
		Seq(8) = ""
		tmrPulse.Interval = 200
		SeqStart()
	End Sub

	Private Sub BtnFastBook_Click(sender As Object, e As EventArgs) Handles btnFastBook.Click
		DesenseSide()
	End Sub

	Public Sub DesenseSide()
		SeqClear()
		SeqAdd("Y------")
		SeqAdd("-Y-----")
		SeqAdd("--Y----")
		SeqAdd("---Y---")
		' With ShortSequence set, this empty entry ends the run after four steps. The entries
		' after it are stored but never reached.
		If Opt.Desensitizer.ShortSequence = True Then
			SeqAdd("")
		End If

		SeqAdd("Y------")
		SeqAdd("-Y-----")
		SeqAdd("--Y----")
		SeqAdd("---Y---")
		SeqAdd("Y------")
		SeqAdd("-Y-----")
		SeqAdd("--Y----")
		SeqAdd("---Y---")
		SeqAdd("Y------")
		SeqAdd("-Y-----")
		SeqAdd("--Y----")
		SeqAdd("---Y---")
		SeqAdd("Y------")
		SeqAdd("-Y-----")
		SeqAdd("-------")
		SeqAdd("")
		tmrPulse.Interval = 50
		SeqStart()
	End Sub

	''' <summary>
	''' Only rewinds the write position. Old entries stay until overwritten, which is why each built
	''' sequence ends with an empty entry.
	''' </summary>
	Private Sub SeqClear()
		IndexAdder = 0
	End Sub

	Private Sub SeqAdd(a As String)
		Seq(IndexAdder) = a
		IndexAdder += 1
	End Sub

	Private Sub BtnTwoFast_Click(sender As Object, e As EventArgs) Handles btnTwoFast.Click
		' Four-character steps drive two adjacent lines among the first four, so "YY--" writes
		' &HFC.
		Seq(0) = "YY--"
		Seq(1) = "-YY-"
		Seq(2) = "--YY"
		Seq(3) = "----"
		Seq(4) = ""
		tmrPulse.Interval = 50
		SeqStart()
	End Sub

	Private Sub BtnFastCD_Click(sender As Object, e As EventArgs) Handles btnFastCD.Click
		DesenseBottom()
	End Sub

	Public Sub DesenseBottom()
		Seq(0) = "----Y--"
		Seq(1) = "-----Y-"
		Seq(2) = "------Y"
		Seq(3) = "-------"
		Seq(4) = ""
		tmrPulse.Interval = 30
		SeqStart()
	End Sub

	Private Sub BtnFastBoth_Click(sender As Object, e As EventArgs) Handles btnFastBoth.Click
		DesenseBoth()
	End Sub

	Public Sub DesenseBoth()
		tmrPulse.Interval = 50
		SeqClear()
		SeqAdd("----Y--")
		SeqAdd("-----Y-")
		SeqAdd("------Y")
		SeqAdd("Y------")
		SeqAdd("-Y-----")
		SeqAdd("--Y----")
		SeqAdd("---Y---")
		If Opt.Desensitizer.ShortSequence = True Then
			SeqAdd("")
		End If
		SeqAdd("----Y--")
		SeqAdd("-----Y-")
		SeqAdd("------Y")
		SeqAdd("Y------")
		SeqAdd("-Y-----")
		SeqAdd("--Y----")
		SeqAdd("---Y---")
		SeqAdd("----Y--")
		SeqAdd("-----Y-")
		SeqAdd("------Y")
		SeqAdd("Y------")
		SeqAdd("-------")
		SeqAdd("-Y-----")
		SeqAdd("--Y----")
		SeqAdd("---Y---")
		SeqAdd("-------")
		SeqAdd("")

		SeqStart()
	End Sub

	''' <summary>
	''' Shows the form only when asked. Otherwise it does nothing.
	''' </summary>
	Public Sub Start(Optional ByVal Show_me As Boolean = False)
		If Show_me = True Then
			Me.Show()
		End If
	End Sub

	Private Sub FrmCascadeTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

	End Sub

End Class
