<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedDiagsPart2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvancedDiagsPart2))
        Me.btnDone = New System.Windows.Forms.Button()
        Me.tmrResponse = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSwingerDuty = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMoverDuty = New System.Windows.Forms.Timer(Me.components)
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.btnResetStats = New System.Windows.Forms.Button()
        Me.lblReset = New System.Windows.Forms.Label()
        Me.lblDone = New System.Windows.Forms.Label()
        Me.btnRestart = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Location = New System.Drawing.Point(872, 20)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(98, 104)
        Me.btnDone.TabIndex = 8
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'tmrResponse
        '
        Me.tmrResponse.Interval = 300
        '
        'tmrSwingerDuty
        '
        Me.tmrSwingerDuty.Interval = 1000
        '
        'tmrMoverDuty
        '
        Me.tmrMoverDuty.Interval = 1000
        '
        'lblPrompt
        '
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.ForeColor = System.Drawing.Color.White
        Me.lblPrompt.Location = New System.Drawing.Point(24, 24)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(556, 32)
        Me.lblPrompt.TabIndex = 9
        Me.lblPrompt.Text = "Advanced Diagnostics Utilities"
        '
        'btnResetStats
        '
        Me.btnResetStats.BackColor = System.Drawing.Color.Gainsboro
        Me.btnResetStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetStats.Location = New System.Drawing.Point(24, 96)
        Me.btnResetStats.Name = "btnResetStats"
        Me.btnResetStats.Size = New System.Drawing.Size(288, 111)
        Me.btnResetStats.TabIndex = 13
        Me.btnResetStats.Text = "Reset Statistical Data"
        Me.btnResetStats.UseVisualStyleBackColor = False
        '
        'lblReset
        '
        Me.lblReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReset.ForeColor = System.Drawing.Color.White
        Me.lblReset.Location = New System.Drawing.Point(328, 92)
        Me.lblReset.Name = "lblReset"
        Me.lblReset.Size = New System.Drawing.Size(436, 188)
        Me.lblReset.TabIndex = 9
        Me.lblReset.Text = resources.GetString("lblReset.Text")
        '
        'lblDone
        '
        Me.lblDone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDone.ForeColor = System.Drawing.Color.White
        Me.lblDone.Location = New System.Drawing.Point(44, 280)
        Me.lblDone.Name = "lblDone"
        Me.lblDone.Size = New System.Drawing.Size(436, 152)
        Me.lblDone.TabIndex = 9
        '
        'btnRestart
        '
        Me.btnRestart.BackColor = System.Drawing.Color.Gainsboro
        Me.btnRestart.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestart.Location = New System.Drawing.Point(508, 284)
        Me.btnRestart.Name = "btnRestart"
        Me.btnRestart.Size = New System.Drawing.Size(240, 111)
        Me.btnRestart.TabIndex = 13
        Me.btnRestart.Text = "Restart GalviRio"
        Me.btnRestart.UseVisualStyleBackColor = False
        Me.btnRestart.Visible = False
        '
        'frmAdv_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRestart)
        Me.Controls.Add(Me.btnResetStats)
        Me.Controls.Add(Me.lblDone)
        Me.Controls.Add(Me.lblReset)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.btnDone)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdv_2"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrResponse As System.Windows.Forms.Timer
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents tmrSwingerDuty As System.Windows.Forms.Timer
    Friend WithEvents tmrMoverDuty As System.Windows.Forms.Timer
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents btnResetStats As System.Windows.Forms.Button
    Friend WithEvents lblReset As System.Windows.Forms.Label
    Friend WithEvents lblDone As System.Windows.Forms.Label
    Friend WithEvents btnRestart As System.Windows.Forms.Button
End Class
