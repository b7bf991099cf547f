Imports GalviRio.Opt

''' <summary>
''' The Options screen (frmOptions) opened from Utilities: its tabs saved to GalviRio.ini and shown
''' again after a restart, the media-fee grid, the edit keyboards, the pop-ups, the test e-mail and
''' the SIP2 reconnect. Each test has its own data folder with no settings file at first.
''' </summary>
Public Class OptionsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a class instance for each test, so each test gets its own empty folder; the
    ''' trailing slash lets file names be appended directly.
    ''' </summary>
    Private ReadOnly Data As String = Path.Combine(Path.GetTempPath(), "opts-" & Guid.NewGuid().ToString("N")) & "/"
    ''' <summary>
    ''' Set only by the test e-mail test; other tests leave it Nothing for Dispose.
    ''' </summary>
    Private Mail As Process

    Public Sub New()
        Directory.CreateDirectory(Data)
        ' The program's data folder is pointed at the test folder, and full screen is turned off,
        ' before the options are first loaded.
        GalviRio.modGlobals.DataFolder = Data
        GalviRio.modGlobals.FlagFullScreen = False
        Restart()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        StopStandIn(Mail)
        Directory.Delete(Data, True)
    End Sub

    ''' <summary>Settings as the next start reads them: defaults, then the file.</summary>
    Private Sub Restart()
        ' A file name that is never created is loaded first, which gives the defaults; loading the
        ' real GalviRio.ini then overlays what was saved, as a fresh start would.
        GalviRio.modGlobals.IniFilename = Data & "none.ini"
        Options.Load()
        GalviRio.modGlobals.IniFilename = Data & "GalviRio.ini"
        Options.Load()
    End Sub

    ''' <summary>Utilities → Options, as staff open it from the card screen; Save lights up.</summary>
    Private Shared Function OpenOptions() As GalviRio.frmOptions
        Forms.frmUtilities.Start()
        Forms.frmUtilities.Show()
        Forms.frmUtilities.btnOptions.PerformClick()
        Dim o = Forms.frmOptions
        Assert.True(Pump(Function() o.Visible AndAlso o.btnSave.Enabled, 30))
        Return o
    End Function

    ''' <summary>Answers a dialog the program is about to show modally, once it is on screen.</summary>
    Private Shared Sub WhenShown(f As Form, answer As Action)
        ' A Windows Forms timer ticks on the UI thread, which keeps running inside the dialog's
        ' modal loop; it checks every 100 ms and stops itself before answering, so the answer runs
        ' only once.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Not f.Visible Then Return
                               t.Stop()
                               answer()
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub CellClick(g As DataGridView, col As Integer, row As Integer)
        ' OnCellClick is protected, so it is invoked by reflection to raise CellClick as a click
        ' on that cell would.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    <Fact>
    Public Sub Values_changed_on_each_tab_are_saved_and_shown_again_after_a_restart()
        Dim o = OpenOptions()
        o.txtAddress.Text = "127.0.0.2"
        o.rbilsKoha.Checked = True
        o.txtInstitution.Text = "Main"
        o.chkPasswordRequired.Checked = True
        o.txtFineLimit.Text = "7.50"
        o.rbRev003.Checked = True
        o.txtBarcodePatronIDprefix.Text = "21"
        o.txtReceiptTop1.Text = "Thank you"
        o.rbReceipt_Yes.Checked = True
        o.txtEmailBcc.Text = "desk@lib.example"
        o.chkPaymentCoinEnabled.Checked = True
        o.chkCaseOpenerAfterPayment.Checked = True
        o.btnSave.PerformClick()
        ' Save closes and disposes the form and brings back the card screen.
        Assert.True(o.IsDisposed)
        Assert.True(Forms.frmCard.Visible)

        Restart()
        ' The old instance is disposed, so the default-instance property gives a new form, which
        ' is filled from the reloaded options when it is shown.
        o = Forms.frmOptions
        o.Show()
        Assert.Equal("127.0.0.2", o.txtAddress.Text)
        Assert.True(o.rbilsKoha.Checked)
        Assert.Equal("Main", o.txtInstitution.Text)
        Assert.True(o.chkPasswordRequired.Checked)
        Assert.Equal("7.50", o.txtFineLimit.Text)
        Assert.True(o.rbRev003.Checked)
        Assert.Equal("21", o.txtBarcodePatronIDprefix.Text)
        Assert.Equal("Thank you", o.txtReceiptTop1.Text)
        Assert.True(o.rbReceipt_Yes.Checked)
        Assert.Equal("desk@lib.example", o.txtEmailBcc.Text)
        ' Never touched in this test, so it keeps its default of off.
        Assert.False(o.chkMediaFeesEnabled.Checked)
        Assert.True(o.chkPaymentCoinEnabled.Checked)
        Assert.True(o.chkCaseOpenerAfterPayment.Checked)
        o.btnCancel.PerformClick()
    End Sub

    <Fact>
    Public Sub Media_fee_rows_added_chosen_moved_and_removed_round_trip_through_the_INI()
        Dim o = OpenOptions()
        Dim g = o.dgvMediaFees
        o.TabControl1.SelectedTab = o.MediaFees
        o.chkMediaFeesEnabled.Checked = True
        For i = 1 To 4
            o.btnAddMediaFee.PerformClick()
        Next
        ' Column 0 of the fourth row opens the look-in dialog, and Title is picked there.
        CellClick(g, 0, 3)
        Application.OpenForms.OfType(Of GalviRio.dlgMediaFeeField)().Single(Function(d) d.Visible).btnTitle.PerformClick()
        g.Rows(3).Cells(1).Value = "dvd"
        g.Rows(3).Cells(2).Value = "3.5"
        ' Worked order: the dvd row starts at index 3, two moves up put it at 1, and removing row
        ' 0 leaves it first of three rows.
        g.CurrentCell = g.Rows(3).Cells(1)
        o.btnMoveFeeUp.PerformClick()
        o.btnMoveFeeUp.PerformClick()
        g.CurrentCell = g.Rows(0).Cells(0)
        o.btnRemoveMediaFee.PerformClick()
        o.btnSave.PerformClick()

        Dim ini = File.ReadAllText(Data & "GalviRio.ini")
        Assert.Contains("Count=3", ini)
        ' The price typed as 3.5 is saved with two decimals.
        Assert.Contains("Fee000=Title|dvd|3.50|", ini)
        Restart()
        Assert.True(MediaFees.Enabled)
        ' The two rows never given a look-in field keep I-Type.
        Assert.Equal({"Title", "I-Type", "I-Type"}, MediaFees.Fees.Select(Function(m) m.Lookin).ToArray())
        Assert.Equal("3.50", MediaFees.Fees(0).Price)
    End Sub

    <Fact>
    Public Sub Edit_buttons_open_the_keyboard_or_the_keypad_headed_by_the_box_tag()
        Dim o = OpenOptions()
        Dim heading = ""
        o.txtSIPlogin.Focus()
        ' Edit is enabled only once the box has focus, so the test waits for that before clicking.
        Assert.True(Pump(Function() o.btnEdit.Enabled, 30))
        ' The keyboard is shown modally and PerformClick blocks until it closes, so the answer has
        ' to be set up before the click.
        WhenShown(Forms.frmKeyboard, Sub()
                                     heading = Forms.frmKeyboard.lblPrompt.Text
                                     Tap(Forms.frmKeyboard.tb_k)
                                     Tap(Forms.frmKeyboard.tb_enter)
                                 End Sub)
        o.btnEdit.PerformClick()
        Assert.Equal(o.txtSIPlogin.Tag, heading)
        Assert.Equal("k", o.txtSIPlogin.Text)

        o.TabControl1.SelectedTab = o.Security
        o.txtSecurityUtil.Focus()
        ' Lets the focus change on the Security tab take effect before Edit Password is clicked.
        Pump(Function() False, 0.5)
        WhenShown(Forms.frmKeyPadBig, Sub()
                                      heading = Forms.frmKeyPadBig.Text
                                      Tap(Forms.frmKeyPadBig.PinSmallv21.lbl_4)
                                      Tap(Forms.frmKeyPadBig.PinSmallv21.lblEnter)
                                  End Sub)
        o.btnEditPassword.PerformClick()
        Assert.Equal(o.txtSecurityUtil.Tag, heading)
        Assert.Equal("14", o.txtSecurityUtil.Text)
        o.btnCancel.PerformClick()
    End Sub

    <Fact>
    Public Sub Timer_popup_returns_its_choice_and_the_look_in_popup_fades_without_one()
        Dim o = OpenOptions()
        o.TabControl1.SelectedTab = o.TabDisplay
        o.btnSelCheckOutTimer.PerformClick()
        Dim pick = Application.OpenForms.OfType(Of GalviRio.dlgTimerSetting)().Single(Function(d) d.Visible)
        pick.btnNinety.PerformClick()
        Assert.False(pick.Visible)
        Assert.Equal("90", o.lblCheckOutTimer.Text)

        o.TabControl1.SelectedTab = o.MediaFees
        o.btnAddMediaFee.PerformClick()
        CellClick(o.dgvMediaFees, 0, 0)
        Dim lookIn = Application.OpenForms.OfType(Of GalviRio.dlgMediaFeeField)().Single(Function(d) d.Visible)
        ' When no choice is made, the look-in dialog closes by itself and the cell gets I-Type.
        Assert.True(Pump(Function() Not lookIn.Visible, 30))
        Assert.Equal("I-Type", o.dgvMediaFees.Rows(0).Cells(0).Value)
        o.btnCancel.PerformClick()
    End Sub

    <Fact>
    Public Sub Test_email_goes_through_the_typed_server_or_shows_the_error()
        Dim port = FreePort()
        Directory.CreateDirectory(Data & "Mail")
        Mail = StartStandIn("SmtpSink", port, Data & "Mail")
        Dim o = OpenOptions()
        o.TabControl1.SelectedTab = o.Receipts
        o.txtEmailServer.Text = "127.0.0.1"
        o.txtEmailPort.Text = port.ToString()
        o.txtEmailUserName.Text = "kiosk@lib.example"
        o.txtEmailTestDest.Text = "tech@lib.example"
        o.btnTestEmail.PerformClick()
        ' The status is already set when the click returns; the mail file may arrive later, hence
        ' the wait.
        Assert.Equal("Sent OK.", o.lblEmailStatus.Text)
        Assert.True(Pump(Function() Directory.GetFiles(Data & "Mail").Length = 1, 30))
        Dim m = File.ReadAllText(Directory.GetFiles(Data & "Mail")(0))
        Assert.Contains("To: tech@lib.example", m)
        Assert.Contains("Subject: Self-check E-mail Test", m)

        ' A newly freed port has no listener, so the send fails and the status shows the error
        ' text.
        o.txtEmailPort.Text = FreePort().ToString()
        o.btnTestEmail.PerformClick()
        Assert.StartsWith("Err3: ", o.lblEmailStatus.Text)
        o.btnCancel.PerformClick()
    End Sub

    <Fact>
    Public Sub Saving_a_changed_SIP2_address_reconnects_and_an_unchanged_one_does_not()
        Forms.FrmNetSip2.txtLog.Clear()
        ' Saving with the address unchanged must not reset the SIP2 connection.
        OpenOptions().btnSave.PerformClick()
        Assert.DoesNotContain("Event: Reset", Forms.FrmNetSip2.txtLog.Text)

        Dim o = OpenOptions()
        o.txtAddress.Text = "127.0.0.3"
        o.btnSave.PerformClick()
        Assert.Contains("Event: Reset", Forms.FrmNetSip2.txtLog.Text)
        Assert.Equal("127.0.0.3", Options.IPaddress)
    End Sub
End Class
