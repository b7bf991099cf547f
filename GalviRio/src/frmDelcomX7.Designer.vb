<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelcomX7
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
        Me.btnMed1 = New System.Windows.Forms.Button()
        Me.tmrPulse = New System.Windows.Forms.Timer(Me.components)
        Me.btnSlow = New System.Windows.Forms.Button()
        Me.btnFastBook = New System.Windows.Forms.Button()
        Me.btnTwoFast = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnFastCD = New System.Windows.Forms.Button()
        Me.btnFastBoth = New System.Windows.Forms.Button()
        Me.lblMilliseconds = New System.Windows.Forms.Label()
        Me.btnFast2CD = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnMed1
        '
        Me.btnMed1.Location = New System.Drawing.Point(36, 164)
        Me.btnMed1.Name = "btnMed1"
        Me.btnMed1.Size = New System.Drawing.Size(104, 84)
        Me.btnMed1.TabIndex = 0
        Me.btnMed1.Text = "Medium"
        Me.btnMed1.UseVisualStyleBackColor = True
        '
        'tmrPulse
        '
        Me.tmrPulse.Interval = 10
        '
        'btnSlow
        '
        Me.btnSlow.Location = New System.Drawing.Point(36, 276)
        Me.btnSlow.Name = "btnSlow"
        Me.btnSlow.Size = New System.Drawing.Size(104, 96)
        Me.btnSlow.TabIndex = 0
        Me.btnSlow.Text = "Slow"
        Me.btnSlow.UseVisualStyleBackColor = True
        '
        'btnFastBook
        '
        Me.btnFastBook.Location = New System.Drawing.Point(36, 56)
        Me.btnFastBook.Name = "btnFastBook"
        Me.btnFastBook.Size = New System.Drawing.Size(108, 88)
        Me.btnFastBook.TabIndex = 0
        Me.btnFastBook.Text = "Fast" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Book"
        Me.btnFastBook.UseVisualStyleBackColor = True
        '
        'btnTwoFast
        '
        Me.btnTwoFast.Location = New System.Drawing.Point(16, 24)
        Me.btnTwoFast.Name = "btnTwoFast"
        Me.btnTwoFast.Size = New System.Drawing.Size(100, 88)
        Me.btnTwoFast.TabIndex = 0
        Me.btnTwoFast.Text = "Fast"
        Me.btnTwoFast.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "One at a time"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(396, 268)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(108, 108)
        Me.btnOpen.TabIndex = 2
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnFastCD
        '
        Me.btnFastCD.Location = New System.Drawing.Point(180, 56)
        Me.btnFastCD.Name = "btnFastCD"
        Me.btnFastCD.Size = New System.Drawing.Size(108, 88)
        Me.btnFastCD.TabIndex = 0
        Me.btnFastCD.Text = "Fast" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CD"
        Me.btnFastCD.UseVisualStyleBackColor = True
        '
        'btnFastBoth
        '
        Me.btnFastBoth.Location = New System.Drawing.Point(324, 56)
        Me.btnFastBoth.Name = "btnFastBoth"
        Me.btnFastBoth.Size = New System.Drawing.Size(108, 88)
        Me.btnFastBoth.TabIndex = 0
        Me.btnFastBoth.Text = "Fast" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Both"
        Me.btnFastBoth.UseVisualStyleBackColor = True
        '
        'lblMilliseconds
        '
        Me.lblMilliseconds.AutoSize = True
        Me.lblMilliseconds.Location = New System.Drawing.Point(376, 16)
        Me.lblMilliseconds.Name = "lblMilliseconds"
        Me.lblMilliseconds.Size = New System.Drawing.Size(77, 13)
        Me.lblMilliseconds.TabIndex = 1
        Me.lblMilliseconds.Text = "xx Milliseconds"
        '
        'btnFast2CD
        '
        Me.btnFast2CD.Location = New System.Drawing.Point(16, 112)
        Me.btnFast2CD.Name = "btnFast2CD"
        Me.btnFast2CD.Size = New System.Drawing.Size(108, 88)
        Me.btnFast2CD.TabIndex = 0
        Me.btnFast2CD.Text = "Fast" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CD"
        Me.btnFast2CD.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnTwoFast)
        Me.GroupBox1.Controls.Add(Me.btnFast2CD)
        Me.GroupBox1.Location = New System.Drawing.Point(168, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(144, 204)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Two at a time"
        '
        'frmCascadeTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 399)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.lblMilliseconds)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnFastBoth)
        Me.Controls.Add(Me.btnFastCD)
        Me.Controls.Add(Me.btnFastBook)
        Me.Controls.Add(Me.btnSlow)
        Me.Controls.Add(Me.btnMed1)
        Me.Name = "frmCascadeTest"
        Me.Text = "frmCascadeTest"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnMed1 As System.Windows.Forms.Button
    Friend WithEvents tmrPulse As System.Windows.Forms.Timer
    Friend WithEvents btnSlow As System.Windows.Forms.Button
    Friend WithEvents btnFastBook As System.Windows.Forms.Button
    Friend WithEvents btnTwoFast As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnFastCD As System.Windows.Forms.Button
    Friend WithEvents btnFastBoth As System.Windows.Forms.Button
    Friend WithEvents lblMilliseconds As System.Windows.Forms.Label
    Friend WithEvents btnFast2CD As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
