<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDiags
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
        Me.btnEmailRpt = New System.Windows.Forms.Button()
        Me.lblReportSent = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.UcLine1 = New GalviRio.BlueLine()
        Me.SuspendLayout()
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Location = New System.Drawing.Point(801, 626)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(172, 104)
        Me.btnDone.TabIndex = 8
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'lblPrompt
        '
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.ForeColor = System.Drawing.Color.White
        Me.lblPrompt.Location = New System.Drawing.Point(25, 27)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(350, 32)
        Me.lblPrompt.TabIndex = 1
        Me.lblPrompt.Text = "Diagnostic Report"
        '
        'tmrResponse
        '
        '
        'btnEmailRpt
        '
        Me.btnEmailRpt.BackColor = System.Drawing.SystemColors.Control
        Me.btnEmailRpt.Enabled = False
        Me.btnEmailRpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmailRpt.Location = New System.Drawing.Point(59, 628)
        Me.btnEmailRpt.Name = "btnEmailRpt"
        Me.btnEmailRpt.Size = New System.Drawing.Size(245, 104)
        Me.btnEmailRpt.TabIndex = 8
        Me.btnEmailRpt.Text = "Send This Report to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " GalviRio Service"
        Me.btnEmailRpt.UseVisualStyleBackColor = False
        '
        'lblReportSent
        '
        Me.lblReportSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportSent.ForeColor = System.Drawing.Color.White
        Me.lblReportSent.Location = New System.Drawing.Point(327, 628)
        Me.lblReportSent.Name = "lblReportSent"
        Me.lblReportSent.Size = New System.Drawing.Size(414, 100)
        Me.lblReportSent.TabIndex = 1
        Me.lblReportSent.Text = "The report has been sent " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to GalviRio Service" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for analysis. Thank you."
        Me.lblReportSent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.SystemColors.Control
        Me.btnSend.Location = New System.Drawing.Point(798, 27)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(52, 23)
        Me.btnSend.TabIndex = 10
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(30, 82)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(957, 488)
        Me.txtLog.TabIndex = 11
        '
        'UcLine1
        '
        Me.UcLine1.ForeColor = System.Drawing.Color.White
        Me.UcLine1.Location = New System.Drawing.Point(30, 66)
        Me.UcLine1.Name = "UcLine1"
        Me.UcLine1.Size = New System.Drawing.Size(250, 10)
        Me.UcLine1.TabIndex = 4
        '
        'FrmDiags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.UcLine1)
        Me.Controls.Add(Me.btnEmailRpt)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.lblReportSent)
        Me.Controls.Add(Me.lblPrompt)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDiags"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UcLine1 As BlueLine
    Friend WithEvents tmrResponse As System.Windows.Forms.Timer
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnEmailRpt As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Public WithEvents lblReportSent As System.Windows.Forms.Label
End Class
