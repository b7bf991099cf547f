<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedDiags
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
        Me.btnSend = New System.Windows.Forms.Button()
        Me.lblUltra = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblStep1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblC0 = New System.Windows.Forms.Label()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.lblPerson = New System.Windows.Forms.Label()
        Me.lblC5 = New System.Windows.Forms.Label()
        Me.lblC7_CaseEye = New System.Windows.Forms.Label()
        Me.cbM6_B4 = New System.Windows.Forms.CheckBox()
        Me.cbM7_B5 = New System.Windows.Forms.CheckBox()
        Me.cbM2_A3 = New System.Windows.Forms.CheckBox()
        Me.cbM3_A4 = New System.Windows.Forms.CheckBox()
        Me.cbM4_A5 = New System.Windows.Forms.CheckBox()
        Me.cbE0 = New System.Windows.Forms.CheckBox()
        Me.cbM5_B0 = New System.Windows.Forms.CheckBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnMoveMag = New System.Windows.Forms.Button()
        Me.lblValid = New System.Windows.Forms.Label()
        Me.lblComputerID = New System.Windows.Forms.Label()
        Me.cbM1_A2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbAndMagnets = New System.Windows.Forms.CheckBox()
        Me.cbDutyMover = New System.Windows.Forms.CheckBox()
        Me.cbDutySwing = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDutyMover = New System.Windows.Forms.Label()
        Me.lblDutySwinger = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmrSwingerDuty = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMoverDuty = New System.Windows.Forms.Timer(Me.components)
        Me.cbOL = New System.Windows.Forms.CheckBox()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.btnNextPage = New System.Windows.Forms.Button()
        Me.chkC4 = New System.Windows.Forms.CheckBox()
        Me.chkC3 = New System.Windows.Forms.CheckBox()
        Me.chkC6 = New System.Windows.Forms.CheckBox()
        Me.btnErrorTest = New System.Windows.Forms.Button()
        Me.btnResetPort = New System.Windows.Forms.Button()
        Me.btnDesenseLeft = New System.Windows.Forms.Button()
        Me.btnResenseLeft = New System.Windows.Forms.Button()
        Me.btnDesenseBottom = New System.Windows.Forms.Button()
        Me.btnResenseBottom = New System.Windows.Forms.Button()
        Me.btnAutoReport = New System.Windows.Forms.Button()
        Me.lblDelcomCaseOpener = New System.Windows.Forms.Label()
        Me.btnShowEvents = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDelcomIO = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDelcomX7 = New System.Windows.Forms.Label()
        Me.btnDesenseAll = New System.Windows.Forms.Button()
        Me.btnMore = New System.Windows.Forms.Button()
        Me.btnTestLabel = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblDelcomX7D = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTraySensor = New System.Windows.Forms.Label()
        Me.lblPowerReady = New System.Windows.Forms.Label()
        Me.lblX7DpowerReady = New System.Windows.Forms.Label()
        Me.UcLine1 = New GalviRio.BlueLine()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblDLPio = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Location = New System.Drawing.Point(872, 20)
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
        Me.lblPrompt.Location = New System.Drawing.Point(20, 16)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(333, 32)
        Me.lblPrompt.TabIndex = 1
        Me.lblPrompt.Text = "Advanced Diagnostics"
        '
        'tmrResponse
        '
        Me.tmrResponse.Interval = 300
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.BackColor = System.Drawing.SystemColors.Control
        Me.btnSend.Location = New System.Drawing.Point(990, 145)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(55, 23)
        Me.btnSend.TabIndex = 7
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'lblUltra
        '
        Me.lblUltra.Font = New System.Drawing.Font("Arial Rounded MT Bold", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltra.ForeColor = System.Drawing.Color.Lime
        Me.lblUltra.Location = New System.Drawing.Point(5, 15)
        Me.lblUltra.Name = "lblUltra"
        Me.lblUltra.Size = New System.Drawing.Size(140, 37)
        Me.lblUltra.TabIndex = 9
        Me.lblUltra.Text = "0"
        Me.lblUltra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblUltra)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(500, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(155, 56)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Analog A0 (Ultrasonic)"
        '
        'lblStep1
        '
        Me.lblStep1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep1.ForeColor = System.Drawing.Color.White
        Me.lblStep1.Location = New System.Drawing.Point(8, 140)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.Size = New System.Drawing.Size(220, 32)
        Me.lblStep1.TabIndex = 1
        Me.lblStep1.Text = "C0 (End of Travel A)"
        Me.lblStep1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "C1 (End of Travel B)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(8, 212)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(220, 32)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "C2 (Person Detector)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(8, 248)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(220, 32)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "C5 (Ultrasonic Pulse)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(8, 284)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 32)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "C7 (Case Eye)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC0
        '
        Me.lblC0.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC0.ForeColor = System.Drawing.Color.Lime
        Me.lblC0.Location = New System.Drawing.Point(238, 140)
        Me.lblC0.Name = "lblC0"
        Me.lblC0.Size = New System.Drawing.Size(100, 30)
        Me.lblC0.TabIndex = 9
        Me.lblC0.Text = "0"
        Me.lblC0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC1
        '
        Me.lblC1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC1.ForeColor = System.Drawing.Color.Lime
        Me.lblC1.Location = New System.Drawing.Point(238, 176)
        Me.lblC1.Name = "lblC1"
        Me.lblC1.Size = New System.Drawing.Size(100, 30)
        Me.lblC1.TabIndex = 9
        Me.lblC1.Text = "0"
        Me.lblC1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPerson
        '
        Me.lblPerson.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerson.ForeColor = System.Drawing.Color.Lime
        Me.lblPerson.Location = New System.Drawing.Point(238, 212)
        Me.lblPerson.Name = "lblPerson"
        Me.lblPerson.Size = New System.Drawing.Size(100, 30)
        Me.lblPerson.TabIndex = 9
        Me.lblPerson.Text = "0"
        Me.lblPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC5
        '
        Me.lblC5.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC5.ForeColor = System.Drawing.Color.Lime
        Me.lblC5.Location = New System.Drawing.Point(238, 248)
        Me.lblC5.Name = "lblC5"
        Me.lblC5.Size = New System.Drawing.Size(100, 30)
        Me.lblC5.TabIndex = 9
        Me.lblC5.Text = "0"
        Me.lblC5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC7_CaseEye
        '
        Me.lblC7_CaseEye.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC7_CaseEye.ForeColor = System.Drawing.Color.Lime
        Me.lblC7_CaseEye.Location = New System.Drawing.Point(176, 284)
        Me.lblC7_CaseEye.Name = "lblC7_CaseEye"
        Me.lblC7_CaseEye.Size = New System.Drawing.Size(162, 30)
        Me.lblC7_CaseEye.TabIndex = 9
        Me.lblC7_CaseEye.Text = "0"
        Me.lblC7_CaseEye.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbM6_B4
        '
        Me.cbM6_B4.BackColor = System.Drawing.Color.Silver
        Me.cbM6_B4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbM6_B4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbM6_B4.Location = New System.Drawing.Point(568, 280)
        Me.cbM6_B4.Name = "cbM6_B4"
        Me.cbM6_B4.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbM6_B4.Size = New System.Drawing.Size(187, 75)
        Me.cbM6_B4.TabIndex = 11
        Me.cbM6_B4.Text = "Mag 6"
        Me.cbM6_B4.UseVisualStyleBackColor = False
        '
        'cbM7_B5
        '
        Me.cbM7_B5.BackColor = System.Drawing.Color.Silver
        Me.cbM7_B5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbM7_B5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbM7_B5.Location = New System.Drawing.Point(568, 375)
        Me.cbM7_B5.Name = "cbM7_B5"
        Me.cbM7_B5.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbM7_B5.Size = New System.Drawing.Size(187, 75)
        Me.cbM7_B5.TabIndex = 11
        Me.cbM7_B5.Text = "Mag 7"
        Me.cbM7_B5.UseVisualStyleBackColor = False
        '
        'cbM2_A3
        '
        Me.cbM2_A3.BackColor = System.Drawing.Color.Silver
        Me.cbM2_A3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbM2_A3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbM2_A3.Location = New System.Drawing.Point(345, 280)
        Me.cbM2_A3.Name = "cbM2_A3"
        Me.cbM2_A3.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbM2_A3.Size = New System.Drawing.Size(185, 75)
        Me.cbM2_A3.TabIndex = 11
        Me.cbM2_A3.Text = "Mag 2"
        Me.cbM2_A3.UseVisualStyleBackColor = False
        '
        'cbM3_A4
        '
        Me.cbM3_A4.BackColor = System.Drawing.Color.Silver
        Me.cbM3_A4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbM3_A4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbM3_A4.Location = New System.Drawing.Point(345, 375)
        Me.cbM3_A4.Name = "cbM3_A4"
        Me.cbM3_A4.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbM3_A4.Size = New System.Drawing.Size(185, 75)
        Me.cbM3_A4.TabIndex = 11
        Me.cbM3_A4.Text = "Mag 3"
        Me.cbM3_A4.UseVisualStyleBackColor = False
        '
        'cbM4_A5
        '
        Me.cbM4_A5.BackColor = System.Drawing.Color.Silver
        Me.cbM4_A5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbM4_A5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbM4_A5.Location = New System.Drawing.Point(345, 470)
        Me.cbM4_A5.Name = "cbM4_A5"
        Me.cbM4_A5.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbM4_A5.Size = New System.Drawing.Size(185, 75)
        Me.cbM4_A5.TabIndex = 11
        Me.cbM4_A5.Text = "Mag 4"
        Me.cbM4_A5.UseVisualStyleBackColor = False
        '
        'cbE0
        '
        Me.cbE0.BackColor = System.Drawing.Color.Silver
        Me.cbE0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbE0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbE0.Location = New System.Drawing.Point(568, 470)
        Me.cbE0.Name = "cbE0"
        Me.cbE0.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbE0.Size = New System.Drawing.Size(187, 75)
        Me.cbE0.TabIndex = 11
        Me.cbE0.Text = "E0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scanner Swing"
        Me.cbE0.UseVisualStyleBackColor = False
        '
        'cbM5_B0
        '
        Me.cbM5_B0.BackColor = System.Drawing.Color.Silver
        Me.cbM5_B0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbM5_B0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbM5_B0.Location = New System.Drawing.Point(568, 185)
        Me.cbM5_B0.Name = "cbM5_B0"
        Me.cbM5_B0.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbM5_B0.Size = New System.Drawing.Size(187, 75)
        Me.cbM5_B0.TabIndex = 11
        Me.cbM5_B0.Text = "Mag 5"
        Me.cbM5_B0.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(12, 62)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(405, 25)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "Status:"
        '
        'btnMoveMag
        '
        Me.btnMoveMag.BackColor = System.Drawing.Color.Silver
        Me.btnMoveMag.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveMag.Location = New System.Drawing.Point(784, 144)
        Me.btnMoveMag.Name = "btnMoveMag"
        Me.btnMoveMag.Size = New System.Drawing.Size(192, 28)
        Me.btnMoveMag.TabIndex = 12
        Me.btnMoveMag.Text = "Move Magnet"
        Me.btnMoveMag.UseVisualStyleBackColor = False
        Me.btnMoveMag.Visible = False
        '
        'lblValid
        '
        Me.lblValid.AutoSize = True
        Me.lblValid.Location = New System.Drawing.Point(445, 55)
        Me.lblValid.Name = "lblValid"
        Me.lblValid.Size = New System.Drawing.Size(30, 13)
        Me.lblValid.TabIndex = 13
        Me.lblValid.Text = "Valid"
        '
        'lblComputerID
        '
        Me.lblComputerID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputerID.ForeColor = System.Drawing.Color.White
        Me.lblComputerID.Location = New System.Drawing.Point(12, 87)
        Me.lblComputerID.Name = "lblComputerID"
        Me.lblComputerID.Size = New System.Drawing.Size(400, 25)
        Me.lblComputerID.TabIndex = 1
        Me.lblComputerID.Text = "Computer ID:"
        '
        'cbM1_A2
        '
        Me.cbM1_A2.BackColor = System.Drawing.Color.Silver
        Me.cbM1_A2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbM1_A2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbM1_A2.Location = New System.Drawing.Point(345, 185)
        Me.cbM1_A2.Name = "cbM1_A2"
        Me.cbM1_A2.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbM1_A2.Size = New System.Drawing.Size(185, 75)
        Me.cbM1_A2.TabIndex = 11
        Me.cbM1_A2.Text = "Mag 1"
        Me.cbM1_A2.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblCurrent)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(660, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(155, 56)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Analog A1 (AC Current Input)"
        '
        'lblCurrent
        '
        Me.lblCurrent.Font = New System.Drawing.Font("Arial Rounded MT Bold", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrent.ForeColor = System.Drawing.Color.Lime
        Me.lblCurrent.Location = New System.Drawing.Point(10, 15)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(140, 37)
        Me.lblCurrent.TabIndex = 9
        Me.lblCurrent.Text = "0"
        Me.lblCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbAndMagnets)
        Me.GroupBox3.Controls.Add(Me.cbDutyMover)
        Me.GroupBox3.Controls.Add(Me.cbDutySwing)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.lblDutyMover)
        Me.GroupBox3.Controls.Add(Me.lblDutySwinger)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(216, 580)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(497, 165)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Duty Cycle Tests"
        '
        'cbAndMagnets
        '
        Me.cbAndMagnets.BackColor = System.Drawing.Color.Silver
        Me.cbAndMagnets.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbAndMagnets.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAndMagnets.ForeColor = System.Drawing.Color.Black
        Me.cbAndMagnets.Location = New System.Drawing.Point(132, 95)
        Me.cbAndMagnets.Name = "cbAndMagnets"
        Me.cbAndMagnets.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbAndMagnets.Size = New System.Drawing.Size(127, 60)
        Me.cbAndMagnets.TabIndex = 11
        Me.cbAndMagnets.Text = "And" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Magnets"
        Me.cbAndMagnets.UseVisualStyleBackColor = False
        '
        'cbDutyMover
        '
        Me.cbDutyMover.BackColor = System.Drawing.Color.Silver
        Me.cbDutyMover.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbDutyMover.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDutyMover.ForeColor = System.Drawing.Color.Black
        Me.cbDutyMover.Location = New System.Drawing.Point(20, 95)
        Me.cbDutyMover.Name = "cbDutyMover"
        Me.cbDutyMover.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbDutyMover.Size = New System.Drawing.Size(106, 60)
        Me.cbDutyMover.TabIndex = 11
        Me.cbDutyMover.Text = "Mover"
        Me.cbDutyMover.UseVisualStyleBackColor = False
        '
        'cbDutySwing
        '
        Me.cbDutySwing.BackColor = System.Drawing.Color.Silver
        Me.cbDutySwing.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbDutySwing.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDutySwing.ForeColor = System.Drawing.Color.Black
        Me.cbDutySwing.Location = New System.Drawing.Point(20, 25)
        Me.cbDutySwing.Name = "cbDutySwing"
        Me.cbDutySwing.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbDutySwing.Size = New System.Drawing.Size(133, 60)
        Me.cbDutySwing.TabIndex = 11
        Me.cbDutySwing.Text = "Swinger"
        Me.cbDutySwing.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(265, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 60)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Every ten seconds"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDutyMover
        '
        Me.lblDutyMover.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDutyMover.ForeColor = System.Drawing.Color.White
        Me.lblDutyMover.Location = New System.Drawing.Point(419, 109)
        Me.lblDutyMover.Name = "lblDutyMover"
        Me.lblDutyMover.Size = New System.Drawing.Size(61, 32)
        Me.lblDutyMover.TabIndex = 1
        Me.lblDutyMover.Text = "0"
        Me.lblDutyMover.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDutySwinger
        '
        Me.lblDutySwinger.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDutySwinger.ForeColor = System.Drawing.Color.White
        Me.lblDutySwinger.Location = New System.Drawing.Point(419, 39)
        Me.lblDutySwinger.Name = "lblDutySwinger"
        Me.lblDutySwinger.Size = New System.Drawing.Size(61, 32)
        Me.lblDutySwinger.TabIndex = 1
        Me.lblDutySwinger.Text = "0"
        Me.lblDutySwinger.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(159, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(245, 32)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "On 15 secs Off 15 secs"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrSwingerDuty
        '
        Me.tmrSwingerDuty.Interval = 1000
        '
        'tmrMoverDuty
        '
        Me.tmrMoverDuty.Interval = 1000
        '
        'cbOL
        '
        Me.cbOL.BackColor = System.Drawing.Color.Gold
        Me.cbOL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOL.Location = New System.Drawing.Point(765, 680)
        Me.cbOL.Name = "cbOL"
        Me.cbOL.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbOL.Size = New System.Drawing.Size(240, 75)
        Me.cbOL.TabIndex = 11
        Me.cbOL.Text = "Allow Overload Condition"
        Me.cbOL.UseVisualStyleBackColor = False
        '
        'lblIP
        '
        Me.lblIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.ForeColor = System.Drawing.Color.White
        Me.lblIP.Location = New System.Drawing.Point(12, 112)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(400, 25)
        Me.lblIP.TabIndex = 1
        Me.lblIP.Text = "Local IP Addr:"
        '
        'btnNextPage
        '
        Me.btnNextPage.Location = New System.Drawing.Point(764, 80)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(75, 40)
        Me.btnNextPage.TabIndex = 16
        Me.btnNextPage.Text = "Page 2"
        Me.btnNextPage.UseVisualStyleBackColor = True
        Me.btnNextPage.Visible = False
        '
        'chkC4
        '
        Me.chkC4.BackColor = System.Drawing.Color.Silver
        Me.chkC4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkC4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkC4.Location = New System.Drawing.Point(784, 375)
        Me.chkC4.Name = "chkC4"
        Me.chkC4.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chkC4.Size = New System.Drawing.Size(187, 75)
        Me.chkC4.TabIndex = 11
        Me.chkC4.Text = "C4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AUX (H9)"
        Me.chkC4.UseVisualStyleBackColor = False
        '
        'chkC3
        '
        Me.chkC3.BackColor = System.Drawing.Color.Silver
        Me.chkC3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkC3.Location = New System.Drawing.Point(784, 280)
        Me.chkC3.Name = "chkC3"
        Me.chkC3.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chkC3.Size = New System.Drawing.Size(187, 75)
        Me.chkC3.TabIndex = 11
        Me.chkC3.Text = "C3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AUX (H8)"
        Me.chkC3.UseVisualStyleBackColor = False
        '
        'chkC6
        '
        Me.chkC6.BackColor = System.Drawing.Color.Silver
        Me.chkC6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkC6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkC6.Location = New System.Drawing.Point(784, 470)
        Me.chkC6.Name = "chkC6"
        Me.chkC6.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chkC6.Size = New System.Drawing.Size(187, 75)
        Me.chkC6.TabIndex = 11
        Me.chkC6.Text = "C6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "LED Alarm (H10)"
        Me.chkC6.UseVisualStyleBackColor = False
        '
        'btnErrorTest
        '
        Me.btnErrorTest.BackColor = System.Drawing.Color.Silver
        Me.btnErrorTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnErrorTest.Location = New System.Drawing.Point(784, 148)
        Me.btnErrorTest.Name = "btnErrorTest"
        Me.btnErrorTest.Size = New System.Drawing.Size(188, 16)
        Me.btnErrorTest.TabIndex = 17
        Me.btnErrorTest.Text = "Error Test"
        Me.btnErrorTest.UseVisualStyleBackColor = False
        Me.btnErrorTest.Visible = False
        '
        'btnResetPort
        '
        Me.btnResetPort.BackColor = System.Drawing.Color.Silver
        Me.btnResetPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetPort.Location = New System.Drawing.Point(780, 136)
        Me.btnResetPort.Name = "btnResetPort"
        Me.btnResetPort.Size = New System.Drawing.Size(188, 20)
        Me.btnResetPort.TabIndex = 17
        Me.btnResetPort.Text = "Supervisor Test"
        Me.btnResetPort.UseVisualStyleBackColor = False
        Me.btnResetPort.Visible = False
        '
        'btnDesenseLeft
        '
        Me.btnDesenseLeft.BackColor = System.Drawing.Color.Silver
        Me.btnDesenseLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesenseLeft.Location = New System.Drawing.Point(16, 400)
        Me.btnDesenseLeft.Name = "btnDesenseLeft"
        Me.btnDesenseLeft.Size = New System.Drawing.Size(128, 78)
        Me.btnDesenseLeft.TabIndex = 18
        Me.btnDesenseLeft.Text = "Desense" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Left"
        Me.btnDesenseLeft.UseVisualStyleBackColor = False
        '
        'btnResenseLeft
        '
        Me.btnResenseLeft.BackColor = System.Drawing.Color.Silver
        Me.btnResenseLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResenseLeft.Location = New System.Drawing.Point(164, 400)
        Me.btnResenseLeft.Name = "btnResenseLeft"
        Me.btnResenseLeft.Size = New System.Drawing.Size(128, 78)
        Me.btnResenseLeft.TabIndex = 18
        Me.btnResenseLeft.Text = "Resense" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Left"
        Me.btnResenseLeft.UseVisualStyleBackColor = False
        '
        'btnDesenseBottom
        '
        Me.btnDesenseBottom.BackColor = System.Drawing.Color.Silver
        Me.btnDesenseBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesenseBottom.Location = New System.Drawing.Point(16, 484)
        Me.btnDesenseBottom.Name = "btnDesenseBottom"
        Me.btnDesenseBottom.Size = New System.Drawing.Size(128, 78)
        Me.btnDesenseBottom.TabIndex = 18
        Me.btnDesenseBottom.Text = "Desense" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bottom" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnDesenseBottom.UseVisualStyleBackColor = False
        '
        'btnResenseBottom
        '
        Me.btnResenseBottom.BackColor = System.Drawing.Color.Silver
        Me.btnResenseBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResenseBottom.Location = New System.Drawing.Point(164, 484)
        Me.btnResenseBottom.Name = "btnResenseBottom"
        Me.btnResenseBottom.Size = New System.Drawing.Size(128, 78)
        Me.btnResenseBottom.TabIndex = 18
        Me.btnResenseBottom.Text = "Resense" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bottom"
        Me.btnResenseBottom.UseVisualStyleBackColor = False
        '
        'btnAutoReport
        '
        Me.btnAutoReport.BackColor = System.Drawing.Color.Silver
        Me.btnAutoReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoReport.Location = New System.Drawing.Point(784, 160)
        Me.btnAutoReport.Name = "btnAutoReport"
        Me.btnAutoReport.Size = New System.Drawing.Size(188, 20)
        Me.btnAutoReport.TabIndex = 17
        Me.btnAutoReport.Text = "Auto Report"
        Me.btnAutoReport.UseVisualStyleBackColor = False
        Me.btnAutoReport.Visible = False
        '
        'lblDelcomCaseOpener
        '
        Me.lblDelcomCaseOpener.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelcomCaseOpener.ForeColor = System.Drawing.Color.Lime
        Me.lblDelcomCaseOpener.Location = New System.Drawing.Point(576, 116)
        Me.lblDelcomCaseOpener.Name = "lblDelcomCaseOpener"
        Me.lblDelcomCaseOpener.Size = New System.Drawing.Size(56, 16)
        Me.lblDelcomCaseOpener.TabIndex = 1
        Me.lblDelcomCaseOpener.Text = "No"
        Me.lblDelcomCaseOpener.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnShowEvents
        '
        Me.btnShowEvents.BackColor = System.Drawing.Color.Silver
        Me.btnShowEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowEvents.Location = New System.Drawing.Point(784, 184)
        Me.btnShowEvents.Name = "btnShowEvents"
        Me.btnShowEvents.Size = New System.Drawing.Size(188, 76)
        Me.btnShowEvents.TabIndex = 17
        Me.btnShowEvents.Text = "Show Events"
        Me.btnShowEvents.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(480, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Delcom IO:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(468, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Delcom Case:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDelcomIO
        '
        Me.lblDelcomIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelcomIO.ForeColor = System.Drawing.Color.Lime
        Me.lblDelcomIO.Location = New System.Drawing.Point(576, 99)
        Me.lblDelcomIO.Name = "lblDelcomIO"
        Me.lblDelcomIO.Size = New System.Drawing.Size(64, 16)
        Me.lblDelcomIO.TabIndex = 1
        Me.lblDelcomIO.Text = "No"
        Me.lblDelcomIO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(468, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Delcom X7:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDelcomX7
        '
        Me.lblDelcomX7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelcomX7.ForeColor = System.Drawing.Color.Lime
        Me.lblDelcomX7.Location = New System.Drawing.Point(576, 133)
        Me.lblDelcomX7.Name = "lblDelcomX7"
        Me.lblDelcomX7.Size = New System.Drawing.Size(56, 16)
        Me.lblDelcomX7.TabIndex = 1
        Me.lblDelcomX7.Text = "No"
        Me.lblDelcomX7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDesenseAll
        '
        Me.btnDesenseAll.BackColor = System.Drawing.Color.Silver
        Me.btnDesenseAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesenseAll.Location = New System.Drawing.Point(16, 568)
        Me.btnDesenseAll.Name = "btnDesenseAll"
        Me.btnDesenseAll.Size = New System.Drawing.Size(128, 78)
        Me.btnDesenseAll.TabIndex = 18
        Me.btnDesenseAll.Text = "Desense All"
        Me.btnDesenseAll.UseVisualStyleBackColor = False
        '
        'btnMore
        '
        Me.btnMore.BackColor = System.Drawing.Color.LightGray
        Me.btnMore.Font = New System.Drawing.Font("Microsoft Sans Serif", 19.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMore.Location = New System.Drawing.Point(12, 660)
        Me.btnMore.Name = "btnMore"
        Me.btnMore.Size = New System.Drawing.Size(176, 84)
        Me.btnMore.TabIndex = 19
        Me.btnMore.Text = "More..."
        Me.btnMore.UseVisualStyleBackColor = False
        '
        'btnTestLabel
        '
        Me.btnTestLabel.BackColor = System.Drawing.Color.Silver
        Me.btnTestLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestLabel.Location = New System.Drawing.Point(784, 572)
        Me.btnTestLabel.Name = "btnTestLabel"
        Me.btnTestLabel.Size = New System.Drawing.Size(188, 76)
        Me.btnTestLabel.TabIndex = 17
        Me.btnTestLabel.Text = "Test Label Printer"
        Me.btnTestLabel.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(468, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Delcom X7D:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDelcomX7D
        '
        Me.lblDelcomX7D.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelcomX7D.ForeColor = System.Drawing.Color.Lime
        Me.lblDelcomX7D.Location = New System.Drawing.Point(576, 150)
        Me.lblDelcomX7D.Name = "lblDelcomX7D"
        Me.lblDelcomX7D.Size = New System.Drawing.Size(56, 16)
        Me.lblDelcomX7D.TabIndex = 1
        Me.lblDelcomX7D.Text = "No"
        Me.lblDelcomX7D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(8, 320)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 32)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Tray Sensor"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTraySensor
        '
        Me.lblTraySensor.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTraySensor.ForeColor = System.Drawing.Color.Lime
        Me.lblTraySensor.Location = New System.Drawing.Point(176, 320)
        Me.lblTraySensor.Name = "lblTraySensor"
        Me.lblTraySensor.Size = New System.Drawing.Size(162, 30)
        Me.lblTraySensor.TabIndex = 9
        Me.lblTraySensor.Text = "0"
        Me.lblTraySensor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPowerReady
        '
        Me.lblPowerReady.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerReady.ForeColor = System.Drawing.Color.White
        Me.lblPowerReady.Location = New System.Drawing.Point(4, 356)
        Me.lblPowerReady.Name = "lblPowerReady"
        Me.lblPowerReady.Size = New System.Drawing.Size(160, 32)
        Me.lblPowerReady.TabIndex = 1
        Me.lblPowerReady.Text = "Power Ready"
        Me.lblPowerReady.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblX7DpowerReady
        '
        Me.lblX7DpowerReady.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX7DpowerReady.ForeColor = System.Drawing.Color.Lime
        Me.lblX7DpowerReady.Location = New System.Drawing.Point(176, 356)
        Me.lblX7DpowerReady.Name = "lblX7DpowerReady"
        Me.lblX7DpowerReady.Size = New System.Drawing.Size(162, 30)
        Me.lblX7DpowerReady.TabIndex = 9
        Me.lblX7DpowerReady.Text = "0"
        Me.lblX7DpowerReady.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UcLine1
        '
        Me.UcLine1.ForeColor = System.Drawing.Color.White
        Me.UcLine1.Location = New System.Drawing.Point(20, 55)
        Me.UcLine1.Name = "UcLine1"
        Me.UcLine1.Size = New System.Drawing.Size(389, 2)
        Me.UcLine1.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(480, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "DLP IO:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDLPio
        '
        Me.lblDLPio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLPio.ForeColor = System.Drawing.Color.Lime
        Me.lblDLPio.Location = New System.Drawing.Point(576, 80)
        Me.lblDLPio.Name = "lblDLPio"
        Me.lblDLPio.Size = New System.Drawing.Size(64, 16)
        Me.lblDLPio.TabIndex = 22
        Me.lblDLPio.Text = "No"
        Me.lblDLPio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAdvancedDiags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDLPio)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.UcLine1)
        Me.Controls.Add(Me.lblX7DpowerReady)
        Me.Controls.Add(Me.lblPowerReady)
        Me.Controls.Add(Me.lblTraySensor)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblDelcomX7D)
        Me.Controls.Add(Me.btnTestLabel)
        Me.Controls.Add(Me.btnMore)
        Me.Controls.Add(Me.btnDesenseAll)
        Me.Controls.Add(Me.lblDelcomX7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblDelcomIO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnShowEvents)
        Me.Controls.Add(Me.lblDelcomCaseOpener)
        Me.Controls.Add(Me.btnAutoReport)
        Me.Controls.Add(Me.btnResenseBottom)
        Me.Controls.Add(Me.btnDesenseBottom)
        Me.Controls.Add(Me.btnResenseLeft)
        Me.Controls.Add(Me.btnDesenseLeft)
        Me.Controls.Add(Me.btnResetPort)
        Me.Controls.Add(Me.btnErrorTest)
        Me.Controls.Add(Me.chkC6)
        Me.Controls.Add(Me.chkC3)
        Me.Controls.Add(Me.chkC4)
        Me.Controls.Add(Me.btnNextPage)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblValid)
        Me.Controls.Add(Me.btnMoveMag)
        Me.Controls.Add(Me.cbM5_B0)
        Me.Controls.Add(Me.cbOL)
        Me.Controls.Add(Me.cbE0)
        Me.Controls.Add(Me.cbM4_A5)
        Me.Controls.Add(Me.cbM3_A4)
        Me.Controls.Add(Me.cbM1_A2)
        Me.Controls.Add(Me.cbM2_A3)
        Me.Controls.Add(Me.cbM7_B5)
        Me.Controls.Add(Me.cbM6_B4)
        Me.Controls.Add(Me.lblC7_CaseEye)
        Me.Controls.Add(Me.lblC5)
        Me.Controls.Add(Me.lblPerson)
        Me.Controls.Add(Me.lblC1)
        Me.Controls.Add(Me.lblC0)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblStep1)
        Me.Controls.Add(Me.lblIP)
        Me.Controls.Add(Me.lblComputerID)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblPrompt)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdvancedDiags"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrResponse As System.Windows.Forms.Timer
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents lblUltra As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStep1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblC0 As System.Windows.Forms.Label
    Friend WithEvents lblC1 As System.Windows.Forms.Label
    Friend WithEvents lblPerson As System.Windows.Forms.Label
    Friend WithEvents lblC5 As System.Windows.Forms.Label
    Friend WithEvents lblC7_CaseEye As System.Windows.Forms.Label
    Friend WithEvents cbM6_B4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbM7_B5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbM2_A3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbM3_A4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbM4_A5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbE0 As System.Windows.Forms.CheckBox
    Friend WithEvents cbM5_B0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnMoveMag As System.Windows.Forms.Button
    Friend WithEvents lblValid As System.Windows.Forms.Label
    Friend WithEvents lblComputerID As System.Windows.Forms.Label
    Friend WithEvents cbM1_A2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbDutySwing As System.Windows.Forms.CheckBox
    Friend WithEvents cbDutyMover As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmrSwingerDuty As System.Windows.Forms.Timer
    Friend WithEvents tmrMoverDuty As System.Windows.Forms.Timer
    Friend WithEvents lblDutySwinger As System.Windows.Forms.Label
    Friend WithEvents lblDutyMover As System.Windows.Forms.Label
    Friend WithEvents cbOL As System.Windows.Forms.CheckBox
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents btnNextPage As System.Windows.Forms.Button
    Friend WithEvents cbAndMagnets As System.Windows.Forms.CheckBox
    Friend WithEvents chkC4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC6 As System.Windows.Forms.CheckBox
    Friend WithEvents btnErrorTest As System.Windows.Forms.Button
    Friend WithEvents btnResetPort As System.Windows.Forms.Button
    Friend WithEvents btnDesenseLeft As System.Windows.Forms.Button
    Friend WithEvents btnResenseLeft As System.Windows.Forms.Button
    Friend WithEvents btnDesenseBottom As System.Windows.Forms.Button
    Friend WithEvents btnResenseBottom As System.Windows.Forms.Button
    Friend WithEvents btnAutoReport As System.Windows.Forms.Button
    Friend WithEvents lblDelcomCaseOpener As System.Windows.Forms.Label
    Friend WithEvents btnShowEvents As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDelcomIO As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDelcomX7 As System.Windows.Forms.Label
    Friend WithEvents btnDesenseAll As System.Windows.Forms.Button
    Friend WithEvents btnMore As System.Windows.Forms.Button
    Friend WithEvents btnTestLabel As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblDelcomX7D As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTraySensor As System.Windows.Forms.Label
    Friend WithEvents lblPowerReady As System.Windows.Forms.Label
    Friend WithEvents lblX7DpowerReady As System.Windows.Forms.Label
    Friend WithEvents UcLine1 As GalviRio.BlueLine
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDLPio As Label
End Class
