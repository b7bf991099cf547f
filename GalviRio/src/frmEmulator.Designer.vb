<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmulator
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
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.btnPatronStatus = New System.Windows.Forms.Button()
        Me.btnCheckOut = New System.Windows.Forms.Button()
        Me.btnCheckin = New System.Windows.Forms.Button()
        Me.btnBlock = New System.Windows.Forms.Button()
        Me.btnStatus = New System.Windows.Forms.Button()
        Me.btnPatronInfo = New System.Windows.Forms.Button()
        Me.btnEndPatron = New System.Windows.Forms.Button()
        Me.btnFeePaid = New System.Windows.Forms.Button()
        Me.btnItemInfo = New System.Windows.Forms.Button()
        Me.btnItemStatusUp = New System.Windows.Forms.Button()
        Me.btnPatronEnable = New System.Windows.Forms.Button()
        Me.btnHold = New System.Windows.Forms.Button()
        Me.btnRenew = New System.Windows.Forms.Button()
        Me.btnRenewAll = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(16, 192)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(104, 23)
        Me.btnLogin.TabIndex = 4
        Me.btnLogin.Text = "Login (93)"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'btnPatronStatus
        '
        Me.btnPatronStatus.Location = New System.Drawing.Point(16, 32)
        Me.btnPatronStatus.Name = "btnPatronStatus"
        Me.btnPatronStatus.Size = New System.Drawing.Size(104, 23)
        Me.btnPatronStatus.TabIndex = 5
        Me.btnPatronStatus.Text = "Patron Status (23)"
        Me.btnPatronStatus.UseVisualStyleBackColor = True
        '
        'btnCheckOut
        '
        Me.btnCheckOut.Location = New System.Drawing.Point(16, 64)
        Me.btnCheckOut.Name = "btnCheckOut"
        Me.btnCheckOut.Size = New System.Drawing.Size(104, 23)
        Me.btnCheckOut.TabIndex = 5
        Me.btnCheckOut.Text = "Check Out (11)"
        Me.btnCheckOut.UseVisualStyleBackColor = True
        '
        'btnCheckin
        '
        Me.btnCheckin.Location = New System.Drawing.Point(16, 96)
        Me.btnCheckin.Name = "btnCheckin"
        Me.btnCheckin.Size = New System.Drawing.Size(104, 23)
        Me.btnCheckin.TabIndex = 5
        Me.btnCheckin.Text = "Check In (09)"
        Me.btnCheckin.UseVisualStyleBackColor = True
        '
        'btnBlock
        '
        Me.btnBlock.Location = New System.Drawing.Point(16, 128)
        Me.btnBlock.Name = "btnBlock"
        Me.btnBlock.Size = New System.Drawing.Size(104, 23)
        Me.btnBlock.TabIndex = 5
        Me.btnBlock.Text = "Block Patron (01)"
        Me.btnBlock.UseVisualStyleBackColor = True
        '
        'btnStatus
        '
        Me.btnStatus.Location = New System.Drawing.Point(16, 160)
        Me.btnStatus.Name = "btnStatus"
        Me.btnStatus.Size = New System.Drawing.Size(104, 23)
        Me.btnStatus.TabIndex = 5
        Me.btnStatus.Text = "Status (99)"
        Me.btnStatus.UseVisualStyleBackColor = True
        '
        'btnPatronInfo
        '
        Me.btnPatronInfo.Location = New System.Drawing.Point(16, 224)
        Me.btnPatronInfo.Name = "btnPatronInfo"
        Me.btnPatronInfo.Size = New System.Drawing.Size(104, 23)
        Me.btnPatronInfo.TabIndex = 5
        Me.btnPatronInfo.Text = "Patron Info (63)"
        Me.btnPatronInfo.UseVisualStyleBackColor = True
        '
        'btnEndPatron
        '
        Me.btnEndPatron.Location = New System.Drawing.Point(16, 256)
        Me.btnEndPatron.Name = "btnEndPatron"
        Me.btnEndPatron.Size = New System.Drawing.Size(104, 23)
        Me.btnEndPatron.TabIndex = 7
        Me.btnEndPatron.Text = "End Patron  (35)"
        Me.btnEndPatron.UseVisualStyleBackColor = True
        '
        'btnFeePaid
        '
        Me.btnFeePaid.Location = New System.Drawing.Point(152, 32)
        Me.btnFeePaid.Name = "btnFeePaid"
        Me.btnFeePaid.Size = New System.Drawing.Size(112, 23)
        Me.btnFeePaid.TabIndex = 7
        Me.btnFeePaid.Text = "Fee Paid  (37)"
        Me.btnFeePaid.UseVisualStyleBackColor = True
        '
        'btnItemInfo
        '
        Me.btnItemInfo.Location = New System.Drawing.Point(152, 64)
        Me.btnItemInfo.Name = "btnItemInfo"
        Me.btnItemInfo.Size = New System.Drawing.Size(112, 23)
        Me.btnItemInfo.TabIndex = 7
        Me.btnItemInfo.Text = "Item Info  (17)"
        Me.btnItemInfo.UseVisualStyleBackColor = True
        '
        'btnItemStatusUp
        '
        Me.btnItemStatusUp.Location = New System.Drawing.Point(152, 96)
        Me.btnItemStatusUp.Name = "btnItemStatusUp"
        Me.btnItemStatusUp.Size = New System.Drawing.Size(136, 23)
        Me.btnItemStatusUp.TabIndex = 7
        Me.btnItemStatusUp.Text = "Item Status Update (19)*"
        Me.btnItemStatusUp.UseVisualStyleBackColor = True
        '
        'btnPatronEnable
        '
        Me.btnPatronEnable.Location = New System.Drawing.Point(152, 128)
        Me.btnPatronEnable.Name = "btnPatronEnable"
        Me.btnPatronEnable.Size = New System.Drawing.Size(112, 23)
        Me.btnPatronEnable.TabIndex = 7
        Me.btnPatronEnable.Text = "Patron Enable (25)*"
        Me.btnPatronEnable.UseVisualStyleBackColor = True
        '
        'btnHold
        '
        Me.btnHold.Location = New System.Drawing.Point(152, 160)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(112, 23)
        Me.btnHold.TabIndex = 7
        Me.btnHold.Text = "Hold (15)"
        Me.btnHold.UseVisualStyleBackColor = True
        '
        'btnRenew
        '
        Me.btnRenew.Location = New System.Drawing.Point(152, 192)
        Me.btnRenew.Name = "btnRenew"
        Me.btnRenew.Size = New System.Drawing.Size(112, 23)
        Me.btnRenew.TabIndex = 7
        Me.btnRenew.Text = "Renew (29)"
        Me.btnRenew.UseVisualStyleBackColor = True
        '
        'btnRenewAll
        '
        Me.btnRenewAll.Location = New System.Drawing.Point(152, 224)
        Me.btnRenewAll.Name = "btnRenewAll"
        Me.btnRenewAll.Size = New System.Drawing.Size(112, 23)
        Me.btnRenewAll.TabIndex = 7
        Me.btnRenewAll.Text = "Renew All (65)"
        Me.btnRenewAll.UseVisualStyleBackColor = True
        '
        'frmEmulator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(333, 331)
        Me.Controls.Add(Me.btnRenewAll)
        Me.Controls.Add(Me.btnRenew)
        Me.Controls.Add(Me.btnHold)
        Me.Controls.Add(Me.btnPatronEnable)
        Me.Controls.Add(Me.btnItemStatusUp)
        Me.Controls.Add(Me.btnItemInfo)
        Me.Controls.Add(Me.btnFeePaid)
        Me.Controls.Add(Me.btnEndPatron)
        Me.Controls.Add(Me.btnStatus)
        Me.Controls.Add(Me.btnBlock)
        Me.Controls.Add(Me.btnCheckin)
        Me.Controls.Add(Me.btnCheckOut)
        Me.Controls.Add(Me.btnPatronInfo)
        Me.Controls.Add(Me.btnPatronStatus)
        Me.Controls.Add(Me.btnLogin)
        Me.Name = "frmEmulator"
        Me.Text = "Emulator"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents btnPatronStatus As System.Windows.Forms.Button
    Friend WithEvents btnCheckOut As System.Windows.Forms.Button
    Friend WithEvents btnCheckin As System.Windows.Forms.Button
    Friend WithEvents btnBlock As System.Windows.Forms.Button
    Friend WithEvents btnStatus As System.Windows.Forms.Button
    Friend WithEvents btnPatronInfo As System.Windows.Forms.Button
    Friend WithEvents btnEndPatron As System.Windows.Forms.Button
    Friend WithEvents btnFeePaid As System.Windows.Forms.Button
    Friend WithEvents btnItemInfo As System.Windows.Forms.Button
    Friend WithEvents btnItemStatusUp As System.Windows.Forms.Button
    Friend WithEvents btnPatronEnable As System.Windows.Forms.Button
    Friend WithEvents btnHold As System.Windows.Forms.Button
    Friend WithEvents btnRenew As System.Windows.Forms.Button
    Friend WithEvents btnRenewAll As System.Windows.Forms.Button

End Class
