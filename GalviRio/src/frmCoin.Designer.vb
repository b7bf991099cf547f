<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCoin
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
        Me.Ser1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnEnableCoinOp = New System.Windows.Forms.Button()
        Me.tmrCommListen = New System.Windows.Forms.Timer(Me.components)
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.btnStatus = New System.Windows.Forms.Button()
        Me.btnGetBalance = New System.Windows.Forms.Button()
        Me.btnDebit = New System.Windows.Forms.Button()
        Me.btnDebitNickel = New System.Windows.Forms.Button()
        Me.btnDebit25 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotalDue = New System.Windows.Forms.TextBox()
        Me.chkBalContinuous = New System.Windows.Forms.CheckBox()
        Me.tmrSetHost = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tmrConflictPrevention = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBusy = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.txtVal = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Ser1
        '
        Me.Ser1.PortName = "COM5"
        '
        'btnEnableCoinOp
        '
        Me.btnEnableCoinOp.Location = New System.Drawing.Point(22, 167)
        Me.btnEnableCoinOp.Name = "btnEnableCoinOp"
        Me.btnEnableCoinOp.Size = New System.Drawing.Size(75, 23)
        Me.btnEnableCoinOp.TabIndex = 0
        Me.btnEnableCoinOp.Text = "Enable CoinOp"
        Me.btnEnableCoinOp.UseVisualStyleBackColor = True
        '
        'tmrCommListen
        '
        Me.tmrCommListen.Interval = 40
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(296, 116)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(294, 246)
        Me.txtLog.TabIndex = 1
        '
        'btnStatus
        '
        Me.btnStatus.Location = New System.Drawing.Point(22, 196)
        Me.btnStatus.Name = "btnStatus"
        Me.btnStatus.Size = New System.Drawing.Size(75, 23)
        Me.btnStatus.TabIndex = 2
        Me.btnStatus.Text = "Status"
        Me.btnStatus.UseVisualStyleBackColor = True
        '
        'btnGetBalance
        '
        Me.btnGetBalance.Location = New System.Drawing.Point(22, 225)
        Me.btnGetBalance.Name = "btnGetBalance"
        Me.btnGetBalance.Size = New System.Drawing.Size(75, 23)
        Me.btnGetBalance.TabIndex = 3
        Me.btnGetBalance.Text = "Get Balance"
        Me.btnGetBalance.UseVisualStyleBackColor = True
        '
        'btnDebit
        '
        Me.btnDebit.Location = New System.Drawing.Point(22, 254)
        Me.btnDebit.Name = "btnDebit"
        Me.btnDebit.Size = New System.Drawing.Size(75, 23)
        Me.btnDebit.TabIndex = 4
        Me.btnDebit.Text = "Debit"
        Me.btnDebit.UseVisualStyleBackColor = True
        '
        'btnDebitNickel
        '
        Me.btnDebitNickel.Location = New System.Drawing.Point(22, 323)
        Me.btnDebitNickel.Name = "btnDebitNickel"
        Me.btnDebitNickel.Size = New System.Drawing.Size(122, 23)
        Me.btnDebitNickel.TabIndex = 4
        Me.btnDebitNickel.Text = "Debit Nickel"
        Me.btnDebitNickel.UseVisualStyleBackColor = True
        '
        'btnDebit25
        '
        Me.btnDebit25.Location = New System.Drawing.Point(22, 352)
        Me.btnDebit25.Name = "btnDebit25"
        Me.btnDebit25.Size = New System.Drawing.Size(122, 23)
        Me.btnDebit25.TabIndex = 4
        Me.btnDebit25.Text = "Debit Quarter"
        Me.btnDebit25.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Status:"
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(68, 112)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(198, 20)
        Me.txtStatus.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(427, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Total Due"
        '
        'txtTotalDue
        '
        Me.txtTotalDue.Location = New System.Drawing.Point(488, 88)
        Me.txtTotalDue.Name = "txtTotalDue"
        Me.txtTotalDue.Size = New System.Drawing.Size(100, 20)
        Me.txtTotalDue.TabIndex = 9
        Me.txtTotalDue.Text = "0.50"
        '
        'chkBalContinuous
        '
        Me.chkBalContinuous.AutoSize = True
        Me.chkBalContinuous.Location = New System.Drawing.Point(104, 225)
        Me.chkBalContinuous.Name = "chkBalContinuous"
        Me.chkBalContinuous.Size = New System.Drawing.Size(117, 17)
        Me.chkBalContinuous.TabIndex = 10
        Me.chkBalContinuous.Text = "Get Bal Continuous"
        Me.chkBalContinuous.UseVisualStyleBackColor = True
        '
        'tmrSetHost
        '
        Me.tmrSetHost.Enabled = True
        Me.tmrSetHost.Interval = 10000
        '
        'tmrMain
        '
        Me.tmrMain.Interval = 60
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(300, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Log:"
        '
        'tmrConflictPrevention
        '
        Me.tmrConflictPrevention.Interval = 20000
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Busy:"
        '
        'lblBusy
        '
        Me.lblBusy.AutoSize = True
        Me.lblBusy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBusy.Location = New System.Drawing.Point(57, 38)
        Me.lblBusy.Name = "lblBusy"
        Me.lblBusy.Size = New System.Drawing.Size(25, 13)
        Me.lblBusy.TabIndex = 13
        Me.lblBusy.Text = "NO"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Coin machine type:"
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevice.Location = New System.Drawing.Point(119, 9)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(37, 13)
        Me.lblDevice.TabIndex = 13
        Me.lblDevice.Text = "None"
        '
        'txtVal
        '
        Me.txtVal.Location = New System.Drawing.Point(24, 66)
        Me.txtVal.Name = "txtVal"
        Me.txtVal.Size = New System.Drawing.Size(145, 20)
        Me.txtVal.TabIndex = 14
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(215, 147)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Clear ->"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmCoin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(613, 499)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtVal)
        Me.Controls.Add(Me.lblDevice)
        Me.Controls.Add(Me.lblBusy)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkBalContinuous)
        Me.Controls.Add(Me.txtTotalDue)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDebit25)
        Me.Controls.Add(Me.btnDebitNickel)
        Me.Controls.Add(Me.btnDebit)
        Me.Controls.Add(Me.btnGetBalance)
        Me.Controls.Add(Me.btnStatus)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.btnEnableCoinOp)
        Me.Name = "frmCoin"
        Me.Text = "Coin data"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Ser1 As IO.Ports.SerialPort
    Friend WithEvents btnEnableCoinOp As System.Windows.Forms.Button
    Friend WithEvents tmrCommListen As System.Windows.Forms.Timer
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents btnStatus As System.Windows.Forms.Button
    Friend WithEvents btnGetBalance As System.Windows.Forms.Button
    Friend WithEvents btnDebit As Button
    Friend WithEvents btnDebitNickel As Button
    Friend WithEvents btnDebit25 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtStatus As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtTotalDue As TextBox
    Friend WithEvents chkBalContinuous As CheckBox
    Friend WithEvents tmrSetHost As Timer
    Friend WithEvents tmrMain As Timer
    Friend WithEvents Label3 As Label
    Friend WithEvents tmrConflictPrevention As Timer
    Friend WithEvents Label4 As Label
    Friend WithEvents lblBusy As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblDevice As Label
    Friend WithEvents txtVal As TextBox
    Friend WithEvents Button1 As Button
End Class
