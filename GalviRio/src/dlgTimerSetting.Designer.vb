<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTimerSetting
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
        Me.btnFifteen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnThirty = New System.Windows.Forms.Button()
        Me.btnFortyFive = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.tmrDisappear = New System.Windows.Forms.Timer(Me.components)
        Me.btnSixty = New System.Windows.Forms.Button()
        Me.btnSeventyFive = New System.Windows.Forms.Button()
        Me.btnNinety = New System.Windows.Forms.Button()
        Me.btnOneTwenty = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnFifteen
        '
        Me.btnFifteen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFifteen.Location = New System.Drawing.Point(12, 68)
        Me.btnFifteen.Name = "btnFifteen"
        Me.btnFifteen.Size = New System.Drawing.Size(148, 68)
        Me.btnFifteen.TabIndex = 0
        Me.btnFifteen.Text = "15 Seconds"
        Me.btnFifteen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(316, 60)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Check out screen time out."
        '
        'btnThirty
        '
        Me.btnThirty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThirty.Location = New System.Drawing.Point(12, 148)
        Me.btnThirty.Name = "btnThirty"
        Me.btnThirty.Size = New System.Drawing.Size(148, 68)
        Me.btnThirty.TabIndex = 0
        Me.btnThirty.Text = "30 Seconds"
        Me.btnThirty.UseVisualStyleBackColor = True
        '
        'btnFortyFive
        '
        Me.btnFortyFive.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFortyFive.Location = New System.Drawing.Point(12, 228)
        Me.btnFortyFive.Name = "btnFortyFive"
        Me.btnFortyFive.Size = New System.Drawing.Size(148, 68)
        Me.btnFortyFive.TabIndex = 0
        Me.btnFortyFive.Text = "45 Seconds"
        Me.btnFortyFive.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.Cancel
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(188, 348)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(132, 68)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'tmrDisappear
        '
        '
        'btnSixty
        '
        Me.btnSixty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSixty.Location = New System.Drawing.Point(12, 308)
        Me.btnSixty.Name = "btnSixty"
        Me.btnSixty.Size = New System.Drawing.Size(148, 68)
        Me.btnSixty.TabIndex = 0
        Me.btnSixty.Text = "60 Seconds"
        Me.btnSixty.UseVisualStyleBackColor = True
        '
        'btnSeventyFive
        '
        Me.btnSeventyFive.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeventyFive.Location = New System.Drawing.Point(172, 68)
        Me.btnSeventyFive.Name = "btnSeventyFive"
        Me.btnSeventyFive.Size = New System.Drawing.Size(148, 68)
        Me.btnSeventyFive.TabIndex = 0
        Me.btnSeventyFive.Text = "1 Minute 15 Seconds"
        Me.btnSeventyFive.UseVisualStyleBackColor = True
        '
        'btnNinety
        '
        Me.btnNinety.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNinety.Location = New System.Drawing.Point(172, 148)
        Me.btnNinety.Name = "btnNinety"
        Me.btnNinety.Size = New System.Drawing.Size(148, 68)
        Me.btnNinety.TabIndex = 0
        Me.btnNinety.Text = "1 Minute 30 Seconds"
        Me.btnNinety.UseVisualStyleBackColor = True
        '
        'btnOneTwenty
        '
        Me.btnOneTwenty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOneTwenty.Location = New System.Drawing.Point(172, 228)
        Me.btnOneTwenty.Name = "btnOneTwenty"
        Me.btnOneTwenty.Size = New System.Drawing.Size(148, 68)
        Me.btnOneTwenty.TabIndex = 0
        Me.btnOneTwenty.Text = "2 Minutes"
        Me.btnOneTwenty.UseVisualStyleBackColor = True
        '
        'dlgTimerSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 421)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOneTwenty)
        Me.Controls.Add(Me.btnNinety)
        Me.Controls.Add(Me.btnFortyFive)
        Me.Controls.Add(Me.btnSeventyFive)
        Me.Controls.Add(Me.btnThirty)
        Me.Controls.Add(Me.btnSixty)
        Me.Controls.Add(Me.btnFifteen)
        Me.DoubleBuffered = True
        Me.Name = "dlgTimerSetting"
        Me.Text = "Timer Setting"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFifteen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnThirty As System.Windows.Forms.Button
    Friend WithEvents btnFortyFive As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tmrDisappear As System.Windows.Forms.Timer
    Friend WithEvents btnSixty As System.Windows.Forms.Button
    Friend WithEvents btnSeventyFive As System.Windows.Forms.Button
    Friend WithEvents btnNinety As System.Windows.Forms.Button
    Friend WithEvents btnOneTwenty As System.Windows.Forms.Button
End Class
