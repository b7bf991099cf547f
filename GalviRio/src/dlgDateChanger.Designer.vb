<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgDateChanger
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.tmrDisappear = New System.Windows.Forms.Timer(Me.components)
        Me.btnDayUp = New System.Windows.Forms.Button()
        Me.btnDayDown = New System.Windows.Forms.Button()
        Me.btnYearDown = New System.Windows.Forms.Button()
        Me.btnYearUp = New System.Windows.Forms.Button()
        Me.btnMonthUp = New System.Windows.Forms.Button()
        Me.btnMonthDown = New System.Windows.Forms.Button()
        Me.txtDay = New System.Windows.Forms.TextBox()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.txtMonth = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(233, 341)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(148, 68)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblHeading
        '
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.White
        Me.lblHeading.Location = New System.Drawing.Point(4, 4)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(589, 59)
        Me.lblHeading.TabIndex = 1
        Me.lblHeading.Text = "Date"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.Cancel
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(411, 341)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(182, 68)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Cancel"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'tmrDisappear
        '
        '
        'btnDayUp
        '
        Me.btnDayUp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDayUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDayUp.Image = My.Resources.Resources.VolumeUp
        Me.btnDayUp.Location = New System.Drawing.Point(265, 66)
        Me.btnDayUp.Name = "btnDayUp"
        Me.btnDayUp.Size = New System.Drawing.Size(62, 59)
        Me.btnDayUp.TabIndex = 13
        Me.btnDayUp.UseVisualStyleBackColor = False
        '
        'btnDayDown
        '
        Me.btnDayDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDayDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDayDown.Image = My.Resources.Resources.ArrowDown
        Me.btnDayDown.Location = New System.Drawing.Point(265, 222)
        Me.btnDayDown.Name = "btnDayDown"
        Me.btnDayDown.Size = New System.Drawing.Size(62, 59)
        Me.btnDayDown.TabIndex = 14
        Me.btnDayDown.UseVisualStyleBackColor = False
        '
        'btnYearDown
        '
        Me.btnYearDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnYearDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYearDown.Image = My.Resources.Resources.ArrowDown
        Me.btnYearDown.Location = New System.Drawing.Point(436, 222)
        Me.btnYearDown.Name = "btnYearDown"
        Me.btnYearDown.Size = New System.Drawing.Size(62, 59)
        Me.btnYearDown.TabIndex = 14
        Me.btnYearDown.UseVisualStyleBackColor = False
        '
        'btnYearUp
        '
        Me.btnYearUp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnYearUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYearUp.Image = My.Resources.Resources.VolumeUp
        Me.btnYearUp.Location = New System.Drawing.Point(436, 66)
        Me.btnYearUp.Name = "btnYearUp"
        Me.btnYearUp.Size = New System.Drawing.Size(62, 59)
        Me.btnYearUp.TabIndex = 13
        Me.btnYearUp.UseVisualStyleBackColor = False
        '
        'btnMonthUp
        '
        Me.btnMonthUp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMonthUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMonthUp.Image = My.Resources.Resources.VolumeUp
        Me.btnMonthUp.Location = New System.Drawing.Point(103, 66)
        Me.btnMonthUp.Name = "btnMonthUp"
        Me.btnMonthUp.Size = New System.Drawing.Size(62, 59)
        Me.btnMonthUp.TabIndex = 13
        Me.btnMonthUp.UseVisualStyleBackColor = False
        '
        'btnMonthDown
        '
        Me.btnMonthDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMonthDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMonthDown.Image = My.Resources.Resources.ArrowDown
        Me.btnMonthDown.Location = New System.Drawing.Point(103, 222)
        Me.btnMonthDown.Name = "btnMonthDown"
        Me.btnMonthDown.Size = New System.Drawing.Size(62, 59)
        Me.btnMonthDown.TabIndex = 14
        Me.btnMonthDown.UseVisualStyleBackColor = False
        '
        'txtDay
        '
        Me.txtDay.BackColor = System.Drawing.Color.Black
        Me.txtDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDay.ForeColor = System.Drawing.Color.White
        Me.txtDay.Location = New System.Drawing.Point(249, 154)
        Me.txtDay.Multiline = True
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(98, 39)
        Me.txtDay.TabIndex = 16
        Me.txtDay.Text = "DD"
        Me.txtDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.Color.Black
        Me.txtYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYear.ForeColor = System.Drawing.Color.White
        Me.txtYear.Location = New System.Drawing.Point(421, 154)
        Me.txtYear.Multiline = True
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(146, 39)
        Me.txtYear.TabIndex = 16
        Me.txtYear.Text = "YYYY"
        Me.txtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMonth
        '
        Me.txtMonth.BackColor = System.Drawing.Color.Black
        Me.txtMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth.ForeColor = System.Drawing.Color.White
        Me.txtMonth.Location = New System.Drawing.Point(84, 154)
        Me.txtMonth.Multiline = True
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(98, 39)
        Me.txtMonth.TabIndex = 16
        Me.txtMonth.Text = "MM"
        Me.txtMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dlgDateChanger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(622, 421)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.txtMonth)
        Me.Controls.Add(Me.txtDay)
        Me.Controls.Add(Me.btnYearDown)
        Me.Controls.Add(Me.btnMonthDown)
        Me.Controls.Add(Me.btnDayDown)
        Me.Controls.Add(Me.btnYearUp)
        Me.Controls.Add(Me.btnMonthUp)
        Me.Controls.Add(Me.btnDayUp)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOK)
        Me.DoubleBuffered = True
        Me.Name = "dlgDateChanger"
        Me.Text = "Modify Date"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tmrDisappear As System.Windows.Forms.Timer
    Friend WithEvents btnDayUp As System.Windows.Forms.Button
    Friend WithEvents btnDayDown As System.Windows.Forms.Button
    Friend WithEvents btnYearDown As System.Windows.Forms.Button
    Friend WithEvents btnYearUp As System.Windows.Forms.Button
    Friend WithEvents btnMonthUp As System.Windows.Forms.Button
    Friend WithEvents btnMonthDown As System.Windows.Forms.Button
    Friend WithEvents txtDay As System.Windows.Forms.TextBox
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
End Class
