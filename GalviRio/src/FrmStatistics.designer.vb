<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStatistics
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
        Me.btnRptToday = New System.Windows.Forms.Button()
        Me.btnRptYesterday = New System.Windows.Forms.Button()
        Me.btnThisWeek = New System.Windows.Forms.Button()
        Me.btnRptLastWeek = New System.Windows.Forms.Button()
        Me.btnRptThisMonth = New System.Windows.Forms.Button()
        Me.btnRptLastMonth = New System.Windows.Forms.Button()
        Me.lvRpt = New System.Windows.Forms.ListView()
        Me.ColReport = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lblError = New System.Windows.Forms.Label()
        Me.chkDetails = New System.Windows.Forms.CheckBox()
        Me.btnEmail = New System.Windows.Forms.Button()
        Me.lblEmailSent = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnEdit2 = New System.Windows.Forms.Button()
        Me.btnRptMonthBeforeLast = New System.Windows.Forms.Button()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.lblEnds = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UcLine1 = New GalviRio.BlueLine()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Location = New System.Drawing.Point(901, 35)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(98, 104)
        Me.btnDone.TabIndex = 8
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'lblPrompt
        '
        Me.lblPrompt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.ForeColor = System.Drawing.Color.White
        Me.lblPrompt.Location = New System.Drawing.Point(25, 20)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(350, 32)
        Me.lblPrompt.TabIndex = 1
        Me.lblPrompt.Text = "Statistics"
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
        'btnRptToday
        '
        Me.btnRptToday.BackColor = System.Drawing.SystemColors.Control
        Me.btnRptToday.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptToday.Location = New System.Drawing.Point(25, 76)
        Me.btnRptToday.Name = "btnRptToday"
        Me.btnRptToday.Size = New System.Drawing.Size(109, 94)
        Me.btnRptToday.TabIndex = 9
        Me.btnRptToday.Text = "Today"
        Me.btnRptToday.UseVisualStyleBackColor = False
        '
        'btnRptYesterday
        '
        Me.btnRptYesterday.BackColor = System.Drawing.SystemColors.Control
        Me.btnRptYesterday.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptYesterday.Location = New System.Drawing.Point(145, 76)
        Me.btnRptYesterday.Name = "btnRptYesterday"
        Me.btnRptYesterday.Size = New System.Drawing.Size(109, 94)
        Me.btnRptYesterday.TabIndex = 9
        Me.btnRptYesterday.Text = "Yesterday"
        Me.btnRptYesterday.UseVisualStyleBackColor = False
        '
        'btnThisWeek
        '
        Me.btnThisWeek.BackColor = System.Drawing.SystemColors.Control
        Me.btnThisWeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThisWeek.Location = New System.Drawing.Point(25, 178)
        Me.btnThisWeek.Name = "btnThisWeek"
        Me.btnThisWeek.Size = New System.Drawing.Size(109, 94)
        Me.btnThisWeek.TabIndex = 9
        Me.btnThisWeek.Text = "This Week"
        Me.btnThisWeek.UseVisualStyleBackColor = False
        '
        'btnRptLastWeek
        '
        Me.btnRptLastWeek.BackColor = System.Drawing.SystemColors.Control
        Me.btnRptLastWeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptLastWeek.Location = New System.Drawing.Point(145, 178)
        Me.btnRptLastWeek.Name = "btnRptLastWeek"
        Me.btnRptLastWeek.Size = New System.Drawing.Size(109, 94)
        Me.btnRptLastWeek.TabIndex = 9
        Me.btnRptLastWeek.Text = "Last Week"
        Me.btnRptLastWeek.UseVisualStyleBackColor = False
        '
        'btnRptThisMonth
        '
        Me.btnRptThisMonth.BackColor = System.Drawing.SystemColors.Control
        Me.btnRptThisMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptThisMonth.Location = New System.Drawing.Point(25, 280)
        Me.btnRptThisMonth.Name = "btnRptThisMonth"
        Me.btnRptThisMonth.Size = New System.Drawing.Size(109, 94)
        Me.btnRptThisMonth.TabIndex = 9
        Me.btnRptThisMonth.Text = "This Month"
        Me.btnRptThisMonth.UseVisualStyleBackColor = False
        '
        'btnRptLastMonth
        '
        Me.btnRptLastMonth.BackColor = System.Drawing.SystemColors.Control
        Me.btnRptLastMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptLastMonth.Location = New System.Drawing.Point(145, 280)
        Me.btnRptLastMonth.Name = "btnRptLastMonth"
        Me.btnRptLastMonth.Size = New System.Drawing.Size(109, 94)
        Me.btnRptLastMonth.TabIndex = 9
        Me.btnRptLastMonth.Text = "Last Month"
        Me.btnRptLastMonth.UseVisualStyleBackColor = False
        '
        'lvRpt
        '
        Me.lvRpt.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColReport, Me.ColValue})
        Me.lvRpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvRpt.GridLines = True
        Me.lvRpt.Location = New System.Drawing.Point(292, 76)
        Me.lvRpt.Name = "lvRpt"
        Me.lvRpt.Size = New System.Drawing.Size(589, 480)
        Me.lvRpt.TabIndex = 10
        Me.lvRpt.UseCompatibleStateImageBehavior = False
        Me.lvRpt.View = System.Windows.Forms.View.Details
        '
        'ColReport
        '
        Me.ColReport.Text = "Report"
        Me.ColReport.Width = 348
        '
        'ColValue
        '
        Me.ColValue.Text = "Value"
        Me.ColValue.Width = 235
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(500, 596)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(167, 84)
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "Send to Receipt Printer"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.White
        Me.lblError.Location = New System.Drawing.Point(27, 704)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(512, 47)
        Me.lblError.TabIndex = 11
        '
        'chkDetails
        '
        Me.chkDetails.BackColor = System.Drawing.Color.Fuchsia
        Me.chkDetails.FlatAppearance.BorderColor = System.Drawing.Color.Yellow
        Me.chkDetails.FlatAppearance.BorderSize = 2
        Me.chkDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDetails.ForeColor = System.Drawing.Color.White
        Me.chkDetails.Location = New System.Drawing.Point(308, 596)
        Me.chkDetails.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.chkDetails.Name = "chkDetails"
        Me.chkDetails.Padding = New System.Windows.Forms.Padding(9, 0, 0, 0)
        Me.chkDetails.Size = New System.Drawing.Size(174, 86)
        Me.chkDetails.TabIndex = 12
        Me.chkDetails.Text = "Show Payment Details"
        Me.chkDetails.UseVisualStyleBackColor = False
        '
        'btnEmail
        '
        Me.btnEmail.BackColor = System.Drawing.SystemColors.Control
        Me.btnEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.Location = New System.Drawing.Point(690, 596)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(164, 84)
        Me.btnEmail.TabIndex = 9
        Me.btnEmail.Text = "E-mail"
        Me.btnEmail.UseVisualStyleBackColor = False
        '
        'lblEmailSent
        '
        Me.lblEmailSent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmailSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailSent.ForeColor = System.Drawing.Color.White
        Me.lblEmailSent.Location = New System.Drawing.Point(567, 688)
        Me.lblEmailSent.Name = "lblEmailSent"
        Me.lblEmailSent.Size = New System.Drawing.Size(317, 63)
        Me.lblEmailSent.TabIndex = 13
        Me.lblEmailSent.Text = "The report has been" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e-mailed successfully."
        Me.lblEmailSent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(25, 382)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 94)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Day Before Yesterday"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnEdit2
        '
        Me.btnEdit2.Image = My.Resources.Resources.KeyPad
        Me.btnEdit2.Location = New System.Drawing.Point(901, 612)
        Me.btnEdit2.Name = "btnEdit2"
        Me.btnEdit2.Size = New System.Drawing.Size(75, 70)
        Me.btnEdit2.TabIndex = 14
        Me.btnEdit2.UseVisualStyleBackColor = True
        '
        'btnRptMonthBeforeLast
        '
        Me.btnRptMonthBeforeLast.BackColor = System.Drawing.SystemColors.Control
        Me.btnRptMonthBeforeLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptMonthBeforeLast.Location = New System.Drawing.Point(145, 382)
        Me.btnRptMonthBeforeLast.Name = "btnRptMonthBeforeLast"
        Me.btnRptMonthBeforeLast.Size = New System.Drawing.Size(109, 94)
        Me.btnRptMonthBeforeLast.TabIndex = 9
        Me.btnRptMonthBeforeLast.Text = "Month Before Last"
        Me.btnRptMonthBeforeLast.UseVisualStyleBackColor = False
        '
        'lblStart
        '
        Me.lblStart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.ForeColor = System.Drawing.Color.White
        Me.lblStart.Location = New System.Drawing.Point(24, 30)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(182, 58)
        Me.lblStart.TabIndex = 13
        Me.lblStart.Text = "5/1/2018"
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnds
        '
        Me.lblEnds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEnds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEnds.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnds.ForeColor = System.Drawing.Color.White
        Me.lblEnds.Location = New System.Drawing.Point(24, 104)
        Me.lblEnds.Name = "lblEnds"
        Me.lblEnds.Size = New System.Drawing.Size(182, 72)
        Me.lblEnds.TabIndex = 13
        Me.lblEnds.Text = "5/1/2018"
        Me.lblEnds.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblEnds)
        Me.GroupBox1.Controls.Add(Me.lblStart)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(25, 504)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(229, 198)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Edit Dates"
        '
        'UcLine1
        '
        Me.UcLine1.ForeColor = System.Drawing.Color.White
        Me.UcLine1.Location = New System.Drawing.Point(30, 60)
        Me.UcLine1.Name = "UcLine1"
        Me.UcLine1.Size = New System.Drawing.Size(224, 10)
        Me.UcLine1.TabIndex = 4
        '
        'frmStatistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnEdit2)
        Me.Controls.Add(Me.lblEmailSent)
        Me.Controls.Add(Me.chkDetails)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lvRpt)
        Me.Controls.Add(Me.btnEmail)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnRptMonthBeforeLast)
        Me.Controls.Add(Me.btnRptLastMonth)
        Me.Controls.Add(Me.btnRptThisMonth)
        Me.Controls.Add(Me.btnRptLastWeek)
        Me.Controls.Add(Me.btnThisWeek)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnRptYesterday)
        Me.Controls.Add(Me.btnRptToday)
        Me.Controls.Add(Me.UcLine1)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.lblPrompt)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStatistics"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcLine1 As GalviRio.BlueLine
    Friend WithEvents tmrResponse As System.Windows.Forms.Timer
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnRptToday As System.Windows.Forms.Button
    Friend WithEvents btnRptYesterday As System.Windows.Forms.Button
    Friend WithEvents btnThisWeek As System.Windows.Forms.Button
    Friend WithEvents btnRptLastWeek As System.Windows.Forms.Button
    Friend WithEvents btnRptThisMonth As System.Windows.Forms.Button
    Friend WithEvents btnRptLastMonth As System.Windows.Forms.Button
    Friend WithEvents lvRpt As System.Windows.Forms.ListView
    Friend WithEvents ColReport As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents chkDetails As System.Windows.Forms.CheckBox
    Friend WithEvents btnEmail As System.Windows.Forms.Button
    Friend WithEvents lblEmailSent As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnEdit2 As Button
    Friend WithEvents btnRptMonthBeforeLast As Button
    Friend WithEvents lblStart As Label
    Friend WithEvents lblEnds As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
End Class
