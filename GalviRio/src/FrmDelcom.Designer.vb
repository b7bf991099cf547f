<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDelcom
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.label_Device1Status = New System.Windows.Forms.Label()
        Me.button_Open = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDelcom1Read1 = New System.Windows.Forms.TextBox()
        Me.txtDelcom1Read0 = New System.Windows.Forms.TextBox()
        Me.btnDelcom1Readports = New System.Windows.Forms.Button()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.txtDelcom0ReadPort1 = New System.Windows.Forms.TextBox()
        Me.txtDelcom0ReadPort0 = New System.Windows.Forms.TextBox()
        Me.btnDelcom0ReadPorts = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label_Delcom1Error = New System.Windows.Forms.Label()
        Me.label_Delcom0Error = New System.Windows.Forms.Label()
        Me.txtDelcom0WritePort1 = New System.Windows.Forms.TextBox()
        Me.txtDelcom0writePort0 = New System.Windows.Forms.TextBox()
        Me.btnDelcom0WritePorts = New System.Windows.Forms.Button()
        Me.label_Device0Status = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtDelcom1Write0 = New System.Windows.Forms.TextBox()
        Me.btnDelcom1Writeports = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDelcom1Write1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblPhotoEye = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDelcom2Read1 = New System.Windows.Forms.TextBox()
        Me.txtDelcom2Read0 = New System.Windows.Forms.TextBox()
        Me.btnDelcom2Readports = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtDelcom2Write0 = New System.Windows.Forms.TextBox()
        Me.btnDelcom2Writeports = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDelcom2Write1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.label_Delcom2Error = New System.Windows.Forms.Label()
        Me.label_Device2Status = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'label_Device1Status
        '
        Me.label_Device1Status.AutoSize = True
        Me.label_Device1Status.Location = New System.Drawing.Point(19, 39)
        Me.label_Device1Status.Name = "label_Device1Status"
        Me.label_Device1Status.Size = New System.Drawing.Size(110, 13)
        Me.label_Device1Status.TabIndex = 46
        Me.label_Device1Status.Text = "Device Status: Offline"
        '
        'button_Open
        '
        Me.button_Open.Location = New System.Drawing.Point(320, 224)
        Me.button_Open.Name = "button_Open"
        Me.button_Open.Size = New System.Drawing.Size(82, 35)
        Me.button_Open.TabIndex = 45
        Me.button_Open.Text = "Open"
        Me.button_Open.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(175, 188)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(32, 13)
        Me.label3.TabIndex = 42
        Me.label3.Text = "Port1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtDelcom1Read1)
        Me.GroupBox3.Controls.Add(Me.txtDelcom1Read0)
        Me.GroupBox3.Controls.Add(Me.btnDelcom1Readports)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 249)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(135, 100)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Read Ports"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Port1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Port0"
        '
        'txtDelcom1Read1
        '
        Me.txtDelcom1Read1.Location = New System.Drawing.Point(48, 43)
        Me.txtDelcom1Read1.Name = "txtDelcom1Read1"
        Me.txtDelcom1Read1.ReadOnly = True
        Me.txtDelcom1Read1.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom1Read1.TabIndex = 8
        '
        'txtDelcom1Read0
        '
        Me.txtDelcom1Read0.Location = New System.Drawing.Point(48, 17)
        Me.txtDelcom1Read0.Name = "txtDelcom1Read0"
        Me.txtDelcom1Read0.ReadOnly = True
        Me.txtDelcom1Read0.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom1Read0.TabIndex = 6
        '
        'btnDelcom1Readports
        '
        Me.btnDelcom1Readports.Location = New System.Drawing.Point(10, 69)
        Me.btnDelcom1Readports.Name = "btnDelcom1Readports"
        Me.btnDelcom1Readports.Size = New System.Drawing.Size(115, 24)
        Me.btnDelcom1Readports.TabIndex = 5
        Me.btnDelcom1Readports.Text = "ReadPorts"
        Me.btnDelcom1Readports.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Controls.Add(Me.txtDelcom0ReadPort1)
        Me.groupBox1.Controls.Add(Me.txtDelcom0ReadPort0)
        Me.groupBox1.Controls.Add(Me.btnDelcom0ReadPorts)
        Me.groupBox1.Location = New System.Drawing.Point(12, 140)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(135, 100)
        Me.groupBox1.TabIndex = 36
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Read Ports"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(10, 47)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(32, 13)
        Me.label2.TabIndex = 10
        Me.label2.Text = "Port1"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(10, 21)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(32, 13)
        Me.label1.TabIndex = 9
        Me.label1.Text = "Port0"
        '
        'txtDelcom0ReadPort1
        '
        Me.txtDelcom0ReadPort1.Location = New System.Drawing.Point(48, 43)
        Me.txtDelcom0ReadPort1.Name = "txtDelcom0ReadPort1"
        Me.txtDelcom0ReadPort1.ReadOnly = True
        Me.txtDelcom0ReadPort1.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom0ReadPort1.TabIndex = 8
        '
        'txtDelcom0ReadPort0
        '
        Me.txtDelcom0ReadPort0.Location = New System.Drawing.Point(48, 17)
        Me.txtDelcom0ReadPort0.Name = "txtDelcom0ReadPort0"
        Me.txtDelcom0ReadPort0.ReadOnly = True
        Me.txtDelcom0ReadPort0.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom0ReadPort0.TabIndex = 6
        '
        'btnDelcom0ReadPorts
        '
        Me.btnDelcom0ReadPorts.Location = New System.Drawing.Point(10, 69)
        Me.btnDelcom0ReadPorts.Name = "btnDelcom0ReadPorts"
        Me.btnDelcom0ReadPorts.Size = New System.Drawing.Size(115, 24)
        Me.btnDelcom0ReadPorts.TabIndex = 5
        Me.btnDelcom0ReadPorts.Text = "ReadPorts"
        Me.btnDelcom0ReadPorts.UseVisualStyleBackColor = True
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(175, 162)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(32, 13)
        Me.label4.TabIndex = 41
        Me.label4.Text = "Port0"
        '
        'label_Delcom1Error
        '
        Me.label_Delcom1Error.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label_Delcom1Error.Location = New System.Drawing.Point(15, 103)
        Me.label_Delcom1Error.Name = "label_Delcom1Error"
        Me.label_Delcom1Error.Size = New System.Drawing.Size(436, 17)
        Me.label_Delcom1Error.TabIndex = 34
        Me.label_Delcom1Error.Text = "ErrorStatus1"
        '
        'label_Delcom0Error
        '
        Me.label_Delcom0Error.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label_Delcom0Error.Location = New System.Drawing.Point(15, 83)
        Me.label_Delcom0Error.Name = "label_Delcom0Error"
        Me.label_Delcom0Error.Size = New System.Drawing.Size(432, 17)
        Me.label_Delcom0Error.TabIndex = 35
        Me.label_Delcom0Error.Text = "ErrorStatus0"
        '
        'txtDelcom0WritePort1
        '
        Me.txtDelcom0WritePort1.Location = New System.Drawing.Point(213, 184)
        Me.txtDelcom0WritePort1.Name = "txtDelcom0WritePort1"
        Me.txtDelcom0WritePort1.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom0WritePort1.TabIndex = 40
        Me.txtDelcom0WritePort1.Text = "255"
        '
        'txtDelcom0writePort0
        '
        Me.txtDelcom0writePort0.Location = New System.Drawing.Point(213, 158)
        Me.txtDelcom0writePort0.Name = "txtDelcom0writePort0"
        Me.txtDelcom0writePort0.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom0writePort0.TabIndex = 39
        Me.txtDelcom0writePort0.Text = "255"
        '
        'btnDelcom0WritePorts
        '
        Me.btnDelcom0WritePorts.Location = New System.Drawing.Point(175, 210)
        Me.btnDelcom0WritePorts.Name = "btnDelcom0WritePorts"
        Me.btnDelcom0WritePorts.Size = New System.Drawing.Size(115, 24)
        Me.btnDelcom0WritePorts.TabIndex = 38
        Me.btnDelcom0WritePorts.Text = "WritePorts"
        Me.btnDelcom0WritePorts.UseVisualStyleBackColor = True
        '
        'label_Device0Status
        '
        Me.label_Device0Status.AutoSize = True
        Me.label_Device0Status.Location = New System.Drawing.Point(20, 20)
        Me.label_Device0Status.Name = "label_Device0Status"
        Me.label_Device0Status.Size = New System.Drawing.Size(110, 13)
        Me.label_Device0Status.TabIndex = 31
        Me.label_Device0Status.Text = "Device Status: Offline"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDelcom1Write0)
        Me.GroupBox4.Controls.Add(Me.btnDelcom1Writeports)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtDelcom1Write1)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(153, 249)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(149, 100)
        Me.GroupBox4.TabIndex = 43
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Write Ports"
        '
        'txtDelcom1Write0
        '
        Me.txtDelcom1Write0.Location = New System.Drawing.Point(56, 16)
        Me.txtDelcom1Write0.Name = "txtDelcom1Write0"
        Me.txtDelcom1Write0.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom1Write0.TabIndex = 24
        Me.txtDelcom1Write0.Text = "255"
        '
        'btnDelcom1Writeports
        '
        Me.btnDelcom1Writeports.Location = New System.Drawing.Point(18, 68)
        Me.btnDelcom1Writeports.Name = "btnDelcom1Writeports"
        Me.btnDelcom1Writeports.Size = New System.Drawing.Size(115, 24)
        Me.btnDelcom1Writeports.TabIndex = 23
        Me.btnDelcom1Writeports.Text = "WritePorts"
        Me.btnDelcom1Writeports.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Port1"
        '
        'txtDelcom1Write1
        '
        Me.txtDelcom1Write1.Location = New System.Drawing.Point(56, 42)
        Me.txtDelcom1Write1.Name = "txtDelcom1Write1"
        Me.txtDelcom1Write1.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom1Write1.TabIndex = 25
        Me.txtDelcom1Write1.Text = "255"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Port0"
        '
        'groupBox2
        '
        Me.groupBox2.Location = New System.Drawing.Point(152, 140)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(149, 100)
        Me.groupBox2.TabIndex = 44
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Write Ports"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(336, 176)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'lblPhotoEye
        '
        Me.lblPhotoEye.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhotoEye.Location = New System.Drawing.Point(292, 20)
        Me.lblPhotoEye.Name = "lblPhotoEye"
        Me.lblPhotoEye.Size = New System.Drawing.Size(179, 16)
        Me.lblPhotoEye.TabIndex = 35
        Me.lblPhotoEye.Text = "PE-Status"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.txtDelcom2Read1)
        Me.GroupBox5.Controls.Add(Me.txtDelcom2Read0)
        Me.GroupBox5.Controls.Add(Me.btnDelcom2Readports)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 357)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(135, 100)
        Me.GroupBox5.TabIndex = 37
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Read Ports"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Port1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Port0"
        '
        'txtDelcom2Read1
        '
        Me.txtDelcom2Read1.Location = New System.Drawing.Point(48, 43)
        Me.txtDelcom2Read1.Name = "txtDelcom2Read1"
        Me.txtDelcom2Read1.ReadOnly = True
        Me.txtDelcom2Read1.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom2Read1.TabIndex = 8
        '
        'txtDelcom2Read0
        '
        Me.txtDelcom2Read0.Location = New System.Drawing.Point(48, 17)
        Me.txtDelcom2Read0.Name = "txtDelcom2Read0"
        Me.txtDelcom2Read0.ReadOnly = True
        Me.txtDelcom2Read0.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom2Read0.TabIndex = 6
        '
        'btnDelcom2Readports
        '
        Me.btnDelcom2Readports.Location = New System.Drawing.Point(10, 69)
        Me.btnDelcom2Readports.Name = "btnDelcom2Readports"
        Me.btnDelcom2Readports.Size = New System.Drawing.Size(115, 24)
        Me.btnDelcom2Readports.TabIndex = 5
        Me.btnDelcom2Readports.Text = "ReadPorts"
        Me.btnDelcom2Readports.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtDelcom2Write0)
        Me.GroupBox6.Controls.Add(Me.btnDelcom2Writeports)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.txtDelcom2Write1)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Location = New System.Drawing.Point(153, 361)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(149, 100)
        Me.GroupBox6.TabIndex = 43
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Write Ports"
        '
        'txtDelcom2Write0
        '
        Me.txtDelcom2Write0.Location = New System.Drawing.Point(56, 16)
        Me.txtDelcom2Write0.Name = "txtDelcom2Write0"
        Me.txtDelcom2Write0.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom2Write0.TabIndex = 24
        Me.txtDelcom2Write0.Text = "255"
        '
        'btnDelcom2Writeports
        '
        Me.btnDelcom2Writeports.Location = New System.Drawing.Point(18, 68)
        Me.btnDelcom2Writeports.Name = "btnDelcom2Writeports"
        Me.btnDelcom2Writeports.Size = New System.Drawing.Size(115, 24)
        Me.btnDelcom2Writeports.TabIndex = 23
        Me.btnDelcom2Writeports.Text = "WritePorts"
        Me.btnDelcom2Writeports.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Port1"
        '
        'txtDelcom2Write1
        '
        Me.txtDelcom2Write1.Location = New System.Drawing.Point(56, 42)
        Me.txtDelcom2Write1.Name = "txtDelcom2Write1"
        Me.txtDelcom2Write1.Size = New System.Drawing.Size(77, 20)
        Me.txtDelcom2Write1.TabIndex = 25
        Me.txtDelcom2Write1.Text = "255"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Port0"
        '
        'label_Delcom2Error
        '
        Me.label_Delcom2Error.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label_Delcom2Error.Location = New System.Drawing.Point(16, 120)
        Me.label_Delcom2Error.Name = "label_Delcom2Error"
        Me.label_Delcom2Error.Size = New System.Drawing.Size(436, 17)
        Me.label_Delcom2Error.TabIndex = 34
        Me.label_Delcom2Error.Text = "ErrorStatus2"
        '
        'label_Device2Status
        '
        Me.label_Device2Status.AutoSize = True
        Me.label_Device2Status.Location = New System.Drawing.Point(20, 60)
        Me.label_Device2Status.Name = "label_Device2Status"
        Me.label_Device2Status.Size = New System.Drawing.Size(110, 13)
        Me.label_Device2Status.TabIndex = 46
        Me.label_Device2Status.Text = "Device Status: Offline"
        '
        'FrmDelcom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 468)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.label_Device2Status)
        Me.Controls.Add(Me.label_Device1Status)
        Me.Controls.Add(Me.button_Open)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label_Delcom2Error)
        Me.Controls.Add(Me.label_Delcom1Error)
        Me.Controls.Add(Me.lblPhotoEye)
        Me.Controls.Add(Me.label_Delcom0Error)
        Me.Controls.Add(Me.txtDelcom0WritePort1)
        Me.Controls.Add(Me.txtDelcom0writePort0)
        Me.Controls.Add(Me.btnDelcom0WritePorts)
        Me.Controls.Add(Me.label_Device0Status)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.groupBox2)
        Me.Name = "frmDelcom"
        Me.Text = "frmDelcom"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label_Device1Status As System.Windows.Forms.Label
    Private WithEvents button_Open As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents txtDelcom1Read1 As System.Windows.Forms.TextBox
    Private WithEvents txtDelcom1Read0 As System.Windows.Forms.TextBox
    Private WithEvents btnDelcom1Readports As System.Windows.Forms.Button
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents txtDelcom0ReadPort1 As System.Windows.Forms.TextBox
    Private WithEvents txtDelcom0ReadPort0 As System.Windows.Forms.TextBox
    Private WithEvents btnDelcom0ReadPorts As System.Windows.Forms.Button
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label_Delcom1Error As System.Windows.Forms.Label
    Private WithEvents label_Delcom0Error As System.Windows.Forms.Label
    Private WithEvents txtDelcom0WritePort1 As System.Windows.Forms.TextBox
    Private WithEvents txtDelcom0writePort0 As System.Windows.Forms.TextBox
    Private WithEvents btnDelcom0WritePorts As System.Windows.Forms.Button
    Private WithEvents label_Device0Status As System.Windows.Forms.Label
    Private WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Private WithEvents txtDelcom1Write0 As System.Windows.Forms.TextBox
    Private WithEvents btnDelcom1Writeports As System.Windows.Forms.Button
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents txtDelcom1Write1 As System.Windows.Forms.TextBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Private WithEvents lblPhotoEye As System.Windows.Forms.Label
    Private WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents txtDelcom2Read1 As System.Windows.Forms.TextBox
    Private WithEvents txtDelcom2Read0 As System.Windows.Forms.TextBox
    Private WithEvents btnDelcom2Readports As System.Windows.Forms.Button
    Private WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Private WithEvents txtDelcom2Write0 As System.Windows.Forms.TextBox
    Private WithEvents btnDelcom2Writeports As System.Windows.Forms.Button
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents txtDelcom2Write1 As System.Windows.Forms.TextBox
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents label_Delcom2Error As System.Windows.Forms.Label
    Private WithEvents label_Device2Status As System.Windows.Forms.Label
End Class
