<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagsOld
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.tmrResponse = New System.Windows.Forms.Timer(Me.components)
        Me.lblStep1 = New System.Windows.Forms.Label()
        Me.lblC0 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblComputerID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblA3 = New System.Windows.Forms.Label()
        Me.lblA4 = New System.Windows.Forms.Label()
        Me.lblB4 = New System.Windows.Forms.Label()
        Me.lblB5 = New System.Windows.Forms.Label()
        Me.btnEmailRpt = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblReportSent = New System.Windows.Forms.Label()
        Me.btnRepeat = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.lblLaser = New System.Windows.Forms.Label()
        Me.lblStepLaser = New System.Windows.Forms.Label()
        Me.lbl_IOname = New System.Windows.Forms.Label()
        Me.lbl_IOvalue = New System.Windows.Forms.Label()
        Me.UcLine1 = New GalviRio.BlueLine()
        Me.SuspendLayout()
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Location = New System.Drawing.Point(890, 30)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(98, 104)
        Me.btnDone.TabIndex = 8
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'lblPrompt
        '
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.ForeColor = System.Drawing.Color.White
        Me.lblPrompt.Location = New System.Drawing.Point(25, 30)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(350, 32)
        Me.lblPrompt.TabIndex = 1
        Me.lblPrompt.Text = "Diagnostics"
        '
        'tmrResponse
        '
        '
        'lblStep1
        '
        Me.lblStep1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep1.ForeColor = System.Drawing.Color.White
        Me.lblStep1.Location = New System.Drawing.Point(14, 185)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.Size = New System.Drawing.Size(365, 32)
        Me.lblStep1.TabIndex = 1
        Me.lblStep1.Text = "End of Travel Limit Switch (C0) ...."
        Me.lblStep1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC0
        '
        Me.lblC0.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC0.ForeColor = System.Drawing.Color.White
        Me.lblC0.Location = New System.Drawing.Point(380, 182)
        Me.lblC0.Name = "lblC0"
        Me.lblC0.Size = New System.Drawing.Size(270, 30)
        Me.lblC0.TabIndex = 9
        Me.lblC0.Text = "-"
        Me.lblC0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(132, 96)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(305, 32)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "Checking"
        '
        'lblComputerID
        '
        Me.lblComputerID.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputerID.ForeColor = System.Drawing.Color.White
        Me.lblComputerID.Location = New System.Drawing.Point(24, 132)
        Me.lblComputerID.Name = "lblComputerID"
        Me.lblComputerID.Size = New System.Drawing.Size(400, 32)
        Me.lblComputerID.TabIndex = 1
        Me.lblComputerID.Text = "Computer ID:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(14, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(365, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "End of Travel Limit Switch (C1) ...."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC1
        '
        Me.lblC1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC1.ForeColor = System.Drawing.Color.White
        Me.lblC1.Location = New System.Drawing.Point(380, 228)
        Me.lblC1.Name = "lblC1"
        Me.lblC1.Size = New System.Drawing.Size(270, 32)
        Me.lblC1.TabIndex = 9
        Me.lblC1.Text = "-"
        Me.lblC1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(14, 279)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(365, 32)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Side Magnet Resense AC (A3) ...."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(14, 326)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(365, 32)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Side Magnet Desense DC (A4) ...."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(14, 373)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(365, 32)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Bottom Magnet Resense AC (B4) ...."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(14, 420)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(365, 32)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Bottom Magnet Desense DC (B5) ...."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA3
        '
        Me.lblA3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA3.ForeColor = System.Drawing.Color.White
        Me.lblA3.Location = New System.Drawing.Point(380, 276)
        Me.lblA3.Name = "lblA3"
        Me.lblA3.Size = New System.Drawing.Size(270, 31)
        Me.lblA3.TabIndex = 9
        Me.lblA3.Text = "-"
        Me.lblA3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblA4
        '
        Me.lblA4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA4.ForeColor = System.Drawing.Color.White
        Me.lblA4.Location = New System.Drawing.Point(380, 323)
        Me.lblA4.Name = "lblA4"
        Me.lblA4.Size = New System.Drawing.Size(270, 33)
        Me.lblA4.TabIndex = 9
        Me.lblA4.Text = "-"
        Me.lblA4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblB4
        '
        Me.lblB4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB4.ForeColor = System.Drawing.Color.White
        Me.lblB4.Location = New System.Drawing.Point(380, 372)
        Me.lblB4.Name = "lblB4"
        Me.lblB4.Size = New System.Drawing.Size(270, 32)
        Me.lblB4.TabIndex = 9
        Me.lblB4.Text = "-"
        Me.lblB4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblB5
        '
        Me.lblB5.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB5.ForeColor = System.Drawing.Color.White
        Me.lblB5.Location = New System.Drawing.Point(380, 420)
        Me.lblB5.Name = "lblB5"
        Me.lblB5.Size = New System.Drawing.Size(294, 30)
        Me.lblB5.TabIndex = 9
        Me.lblB5.Text = "-"
        Me.lblB5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEmailRpt
        '
        Me.btnEmailRpt.BackColor = System.Drawing.SystemColors.Control
        Me.btnEmailRpt.Enabled = False
        Me.btnEmailRpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmailRpt.Location = New System.Drawing.Point(118, 592)
        Me.btnEmailRpt.Name = "btnEmailRpt"
        Me.btnEmailRpt.Size = New System.Drawing.Size(285, 104)
        Me.btnEmailRpt.TabIndex = 8
        Me.btnEmailRpt.Text = "Send Detailed Report Log" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to GalviRio Service"
        Me.btnEmailRpt.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(24, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 32)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Status:"
        '
        'lblReportSent
        '
        Me.lblReportSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportSent.ForeColor = System.Drawing.Color.White
        Me.lblReportSent.Location = New System.Drawing.Point(428, 592)
        Me.lblReportSent.Name = "lblReportSent"
        Me.lblReportSent.Size = New System.Drawing.Size(414, 100)
        Me.lblReportSent.TabIndex = 1
        Me.lblReportSent.Text = "The report has been sent " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to GalviRio Service" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for analysis. Thank you."
        Me.lblReportSent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRepeat
        '
        Me.btnRepeat.BackColor = System.Drawing.SystemColors.Control
        Me.btnRepeat.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRepeat.Location = New System.Drawing.Point(868, 260)
        Me.btnRepeat.Name = "btnRepeat"
        Me.btnRepeat.Size = New System.Drawing.Size(133, 104)
        Me.btnRepeat.TabIndex = 8
        Me.btnRepeat.Text = "Repeat Test"
        Me.btnRepeat.UseVisualStyleBackColor = False
        Me.btnRepeat.Visible = False
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.BackColor = System.Drawing.SystemColors.Control
        Me.btnSend.Location = New System.Drawing.Point(948, 148)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(52, 23)
        Me.btnSend.TabIndex = 10
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'lblLaser
        '
        Me.lblLaser.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaser.ForeColor = System.Drawing.Color.White
        Me.lblLaser.Location = New System.Drawing.Point(380, 466)
        Me.lblLaser.Name = "lblLaser"
        Me.lblLaser.Size = New System.Drawing.Size(175, 30)
        Me.lblLaser.TabIndex = 9
        Me.lblLaser.Text = "-"
        Me.lblLaser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStepLaser
        '
        Me.lblStepLaser.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStepLaser.ForeColor = System.Drawing.Color.White
        Me.lblStepLaser.Location = New System.Drawing.Point(14, 467)
        Me.lblStepLaser.Name = "lblStepLaser"
        Me.lblStepLaser.Size = New System.Drawing.Size(365, 32)
        Me.lblStepLaser.TabIndex = 1
        Me.lblStepLaser.Text = "Laser Barcode Scanner ...."
        Me.lblStepLaser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IOname
        '
        Me.lbl_IOname.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_IOname.ForeColor = System.Drawing.Color.White
        Me.lbl_IOname.Location = New System.Drawing.Point(14, 514)
        Me.lbl_IOname.Name = "lbl_IOname"
        Me.lbl_IOname.Size = New System.Drawing.Size(365, 32)
        Me.lbl_IOname.TabIndex = 1
        Me.lbl_IOname.Text = "IO Installed ...."
        Me.lbl_IOname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IOvalue
        '
        Me.lbl_IOvalue.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_IOvalue.ForeColor = System.Drawing.Color.White
        Me.lbl_IOvalue.Location = New System.Drawing.Point(380, 512)
        Me.lbl_IOvalue.Name = "lbl_IOvalue"
        Me.lbl_IOvalue.Size = New System.Drawing.Size(462, 30)
        Me.lbl_IOvalue.TabIndex = 9
        Me.lbl_IOvalue.Text = "-"
        Me.lbl_IOvalue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UcLine1
        '
        Me.UcLine1.ForeColor = System.Drawing.Color.White
        Me.UcLine1.Location = New System.Drawing.Point(30, 70)
        Me.UcLine1.Name = "UcLine1"
        Me.UcLine1.Size = New System.Drawing.Size(395, 10)
        Me.UcLine1.TabIndex = 4
        '
        'frmDiags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.lblLaser)
        Me.Controls.Add(Me.lblB5)
        Me.Controls.Add(Me.lblB4)
        Me.Controls.Add(Me.lblA4)
        Me.Controls.Add(Me.lblA3)
        Me.Controls.Add(Me.lblC1)
        Me.Controls.Add(Me.lbl_IOvalue)
        Me.Controls.Add(Me.lblC0)
        Me.Controls.Add(Me.UcLine1)
        Me.Controls.Add(Me.btnRepeat)
        Me.Controls.Add(Me.btnEmailRpt)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.lblReportSent)
        Me.Controls.Add(Me.lblStepLaser)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_IOname)
        Me.Controls.Add(Me.lblStep1)
        Me.Controls.Add(Me.lblComputerID)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblPrompt)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDiags"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcLine1 As GalviRio.BlueLine
    Friend WithEvents tmrResponse As System.Windows.Forms.Timer
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents lblStep1 As System.Windows.Forms.Label
    Friend WithEvents lblC0 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblComputerID As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblC1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblA3 As System.Windows.Forms.Label
    Friend WithEvents lblA4 As System.Windows.Forms.Label
    Friend WithEvents lblB4 As System.Windows.Forms.Label
    Friend WithEvents lblB5 As System.Windows.Forms.Label
    Friend WithEvents btnEmailRpt As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblReportSent As System.Windows.Forms.Label
    Friend WithEvents btnRepeat As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents lblLaser As System.Windows.Forms.Label
    Friend WithEvents lblStepLaser As System.Windows.Forms.Label
    Friend WithEvents lbl_IOname As System.Windows.Forms.Label
    Friend WithEvents lbl_IOvalue As System.Windows.Forms.Label
End Class
