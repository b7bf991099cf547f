<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNet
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
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrSIP = New System.Windows.Forms.Timer(Me.components)
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.btnEmulator = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TmrBarcode = New System.Windows.Forms.Timer(Me.components)
        Me.btnLaserOff = New System.Windows.Forms.Button()
        Me.btnLaserOn = New System.Windows.Forms.Button()
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.TmrAutoShutDown = New System.Windows.Forms.Timer(Me.components)
        Me.btnRFIDcheck = New System.Windows.Forms.Button()
        Me.TmrUltrasonic = New System.Windows.Forms.Timer(Me.components)
        Me.TmrAnalogBuffer = New System.Windows.Forms.Timer(Me.components)
        Me.tmtIOoutblink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrIOcfail = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(12, 37)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(608, 252)
        Me.txtLog.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Send Receive Log"
        '
        'tmrSIP
        '
        Me.tmrSIP.Enabled = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(314, 12)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(49, 20)
        Me.btnClear.TabIndex = 6
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblTimer
        '
        Me.lblTimer.AutoSize = True
        Me.lblTimer.Location = New System.Drawing.Point(9, 310)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(33, 13)
        Me.lblTimer.TabIndex = 9
        Me.lblTimer.Text = "Timer"
        '
        'btnEmulator
        '
        Me.btnEmulator.Location = New System.Drawing.Point(140, 8)
        Me.btnEmulator.Name = "btnEmulator"
        Me.btnEmulator.Size = New System.Drawing.Size(104, 23)
        Me.btnEmulator.TabIndex = 10
        Me.btnEmulator.Text = "Emulator"
        Me.btnEmulator.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.DataBits = 7
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.Parity = System.IO.Ports.Parity.Even
        '
        'TmrBarcode
        '
        Me.TmrBarcode.Interval = 50
        '
        'btnLaserOff
        '
        Me.btnLaserOff.Location = New System.Drawing.Point(119, 299)
        Me.btnLaserOff.Name = "btnLaserOff"
        Me.btnLaserOff.Size = New System.Drawing.Size(75, 23)
        Me.btnLaserOff.TabIndex = 11
        Me.btnLaserOff.Text = "Laser Off"
        Me.btnLaserOff.UseVisualStyleBackColor = True
        '
        'btnLaserOn
        '
        Me.btnLaserOn.Location = New System.Drawing.Point(200, 300)
        Me.btnLaserOn.Name = "btnLaserOn"
        Me.btnLaserOn.Size = New System.Drawing.Size(75, 23)
        Me.btnLaserOn.TabIndex = 12
        Me.btnLaserOn.Text = "Laser On"
        Me.btnLaserOn.UseVisualStyleBackColor = True
        '
        'SerialPort2
        '
        Me.SerialPort2.BaudRate = 38400
        Me.SerialPort2.DtrEnable = True
        Me.SerialPort2.Parity = System.IO.Ports.Parity.Even
        Me.SerialPort2.PortName = "COM2"
        '
        'TmrAutoShutDown
        '
        Me.TmrAutoShutDown.Enabled = True
        Me.TmrAutoShutDown.Interval = 10000
        '
        'btnRFIDcheck
        '
        Me.btnRFIDcheck.Location = New System.Drawing.Point(280, 300)
        Me.btnRFIDcheck.Name = "btnRFIDcheck"
        Me.btnRFIDcheck.Size = New System.Drawing.Size(75, 23)
        Me.btnRFIDcheck.TabIndex = 13
        Me.btnRFIDcheck.Text = "RFID"
        Me.btnRFIDcheck.UseVisualStyleBackColor = True
        '
        'TmrUltrasonic
        '
        Me.TmrUltrasonic.Enabled = True
        Me.TmrUltrasonic.Interval = 50
        '
        'TmrAnalogBuffer
        '
        Me.TmrAnalogBuffer.Enabled = True
        Me.TmrAnalogBuffer.Interval = 30
        '
        'tmtIOoutblink
        '
        Me.tmtIOoutblink.Enabled = True
        Me.tmtIOoutblink.Interval = 1000
        '
        'tmrIOcfail
        '
        Me.tmrIOcfail.Enabled = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(469, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "beep"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 345)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnRFIDcheck)
        Me.Controls.Add(Me.btnLaserOn)
        Me.Controls.Add(Me.btnLaserOff)
        Me.Controls.Add(Me.btnEmulator)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLog)
        Me.Name = "frmNet"
        Me.Text = "frmNet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrSIP As System.Windows.Forms.Timer

    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents btnEmulator As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TmrBarcode As System.Windows.Forms.Timer
    Friend WithEvents btnLaserOff As System.Windows.Forms.Button
    Friend WithEvents btnLaserOn As System.Windows.Forms.Button
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Friend WithEvents TmrAutoShutDown As System.Windows.Forms.Timer
    Friend WithEvents btnRFIDcheck As System.Windows.Forms.Button
    Friend WithEvents TmrUltrasonic As Timer
    Friend WithEvents TmrAnalogBuffer As Timer
    Friend WithEvents tmtIOoutblink As Timer
    Friend WithEvents tmrIOcfail As Timer
    Friend WithEvents Button1 As Button
End Class
