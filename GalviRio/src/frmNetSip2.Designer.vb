<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNetSip2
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
        Me.btnEmulator = New System.Windows.Forms.Button()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.lvSIP = New System.Windows.Forms.ListView()
        Me.Active = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chToken = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chTime = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chRetriesLeft = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chStatus = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chSent = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chReceived = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnTest = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSimulateOffline = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblRxBuf = New System.Windows.Forms.Label()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLog.Location = New System.Drawing.Point(4, 20)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(617, 128)
        Me.txtLog.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Log"
        '
        'tmrSIP
        '
        Me.tmrSIP.Interval = 20
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(276, 150)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(49, 20)
        Me.btnClear.TabIndex = 6
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnEmulator
        '
        Me.btnEmulator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEmulator.Location = New System.Drawing.Point(76, 156)
        Me.btnEmulator.Name = "btnEmulator"
        Me.btnEmulator.Size = New System.Drawing.Size(104, 23)
        Me.btnEmulator.TabIndex = 10
        Me.btnEmulator.Text = "Emulator"
        Me.btnEmulator.UseVisualStyleBackColor = True
        '
        'lblTimer
        '
        Me.lblTimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTimer.AutoSize = True
        Me.lblTimer.Location = New System.Drawing.Point(11, 161)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(43, 13)
        Me.lblTimer.TabIndex = 11
        Me.lblTimer.Text = "lblTimer"
        '
        'lvSIP
        '
        Me.lvSIP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSIP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Active, Me.chToken, Me.chTime, Me.chRetriesLeft, Me.chStatus, Me.chSent, Me.chReceived})
        Me.lvSIP.GridLines = True
        Me.lvSIP.Location = New System.Drawing.Point(8, 32)
        Me.lvSIP.Name = "lvSIP"
        Me.lvSIP.Size = New System.Drawing.Size(613, 168)
        Me.lvSIP.TabIndex = 12
        Me.lvSIP.UseCompatibleStateImageBehavior = False
        Me.lvSIP.View = System.Windows.Forms.View.Details
        '
        'Active
        '
        Me.Active.Text = ""
        Me.Active.Width = 24
        '
        'chToken
        '
        Me.chToken.Text = "Token"
        Me.chToken.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chTime
        '
        Me.chTime.Text = "Time"
        '
        'chRetriesLeft
        '
        Me.chRetriesLeft.Text = "Retries Left"
        Me.chRetriesLeft.Width = 80
        '
        'chStatus
        '
        Me.chStatus.Text = "Status*"
        '
        'chSent
        '
        Me.chSent.Text = "Message Sent"
        Me.chSent.Width = 150
        '
        'chReceived
        '
        Me.chReceived.Text = "Message Received"
        Me.chReceived.Width = 153
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(212, 4)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 23)
        Me.btnTest.TabIndex = 13
        Me.btnTest.Text = "Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(316, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Message Count:"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(401, 8)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(13, 13)
        Me.lblCount.TabIndex = 14
        Me.lblCount.Text = "0"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 205)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(197, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Status: 0=ok, 1=busy, 2=fail, 3=in queue"
        '
        'chkSimulateOffline
        '
        Me.chkSimulateOffline.AutoSize = True
        Me.chkSimulateOffline.Location = New System.Drawing.Point(8, 8)
        Me.chkSimulateOffline.Name = "chkSimulateOffline"
        Me.chkSimulateOffline.Size = New System.Drawing.Size(99, 17)
        Me.chkSimulateOffline.TabIndex = 16
        Me.chkSimulateOffline.Text = "Simulate Offline"
        Me.chkSimulateOffline.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvSIP)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkSimulateOffline)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblCount)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnTest)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtLog)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblRxBuf)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTimer)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnClear)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnEmulator)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Size = New System.Drawing.Size(630, 452)
        Me.SplitContainer1.SplitterDistance = 221
        Me.SplitContainer1.TabIndex = 17
        '
        'lblRxBuf
        '
        Me.lblRxBuf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRxBuf.Location = New System.Drawing.Point(12, 184)
        Me.lblRxBuf.Name = "lblRxBuf"
        Me.lblRxBuf.Size = New System.Drawing.Size(604, 36)
        Me.lblRxBuf.TabIndex = 11
        Me.lblRxBuf.Text = "lblBuff"
        '
        'frmNetSip2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 452)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Location = New System.Drawing.Point(600, 0)
        Me.Name = "frmNetSip2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmNetSip2"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrSIP As System.Windows.Forms.Timer
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEmulator As System.Windows.Forms.Button
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents lvSIP As System.Windows.Forms.ListView
    Friend WithEvents chToken As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSent As System.Windows.Forms.ColumnHeader
    Friend WithEvents chReceived As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRetriesLeft As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Active As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSimulateOffline As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblRxBuf As System.Windows.Forms.Label
End Class
