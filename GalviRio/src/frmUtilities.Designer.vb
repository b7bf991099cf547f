<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtilities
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
        Me.btnCheckIn = New System.Windows.Forms.Button()
        Me.btnCleanScreen = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnExitProgram = New System.Windows.Forms.Button()
        Me.btnRestartComputer = New System.Windows.Forms.Button()
        Me.btnAdvancedDiags = New System.Windows.Forms.Button()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.btnRFID = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.btnDiagnostics = New System.Windows.Forms.Button()
        Me.btnBarcodeTest = New System.Windows.Forms.Button()
        Me.btnUpdates = New System.Windows.Forms.Button()
        Me.btnStats = New System.Windows.Forms.Button()
        Me.btnRFIDcreate = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnTurnOffComputer = New System.Windows.Forms.Button()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.BlueLine1 = New GalviRio.BlueLine()
        Me.SuspendLayout()
        '
        'btnCheckIn
        '
        Me.btnCheckIn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCheckIn.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnCheckIn.FlatAppearance.BorderSize = 2
        Me.btnCheckIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheckIn.Location = New System.Drawing.Point(45, 186)
        Me.btnCheckIn.Name = "btnCheckIn"
        Me.btnCheckIn.Size = New System.Drawing.Size(279, 96)
        Me.btnCheckIn.TabIndex = 0
        Me.btnCheckIn.Text = "Check-IN items"
        Me.btnCheckIn.UseVisualStyleBackColor = False
        '
        'btnCleanScreen
        '
        Me.btnCleanScreen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCleanScreen.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnCleanScreen.FlatAppearance.BorderSize = 2
        Me.btnCleanScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCleanScreen.Location = New System.Drawing.Point(45, 316)
        Me.btnCleanScreen.Name = "btnCleanScreen"
        Me.btnCleanScreen.Size = New System.Drawing.Size(278, 95)
        Me.btnCleanScreen.TabIndex = 0
        Me.btnCleanScreen.Text = "Cleaning Instructions"
        Me.btnCleanScreen.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(832, 648)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(158, 113)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Back"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnExitProgram
        '
        Me.btnExitProgram.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExitProgram.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnExitProgram.FlatAppearance.BorderSize = 2
        Me.btnExitProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExitProgram.Location = New System.Drawing.Point(375, 66)
        Me.btnExitProgram.Name = "btnExitProgram"
        Me.btnExitProgram.Size = New System.Drawing.Size(278, 95)
        Me.btnExitProgram.TabIndex = 0
        Me.btnExitProgram.Text = "Exit Program"
        Me.btnExitProgram.UseVisualStyleBackColor = False
        '
        'btnRestartComputer
        '
        Me.btnRestartComputer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRestartComputer.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnRestartComputer.FlatAppearance.BorderSize = 2
        Me.btnRestartComputer.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestartComputer.Location = New System.Drawing.Point(376, 316)
        Me.btnRestartComputer.Name = "btnRestartComputer"
        Me.btnRestartComputer.Size = New System.Drawing.Size(278, 95)
        Me.btnRestartComputer.TabIndex = 0
        Me.btnRestartComputer.Text = "Restart Computer"
        Me.btnRestartComputer.UseVisualStyleBackColor = False
        '
        'btnAdvancedDiags
        '
        Me.btnAdvancedDiags.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAdvancedDiags.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnAdvancedDiags.FlatAppearance.BorderSize = 2
        Me.btnAdvancedDiags.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvancedDiags.Location = New System.Drawing.Point(700, 186)
        Me.btnAdvancedDiags.Name = "btnAdvancedDiags"
        Me.btnAdvancedDiags.Size = New System.Drawing.Size(278, 95)
        Me.btnAdvancedDiags.TabIndex = 0
        Me.btnAdvancedDiags.Text = "Advanced " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Diagnostics"
        Me.btnAdvancedDiags.UseVisualStyleBackColor = False
        '
        'btnOptions
        '
        Me.btnOptions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOptions.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnOptions.FlatAppearance.BorderSize = 2
        Me.btnOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions.Location = New System.Drawing.Point(45, 66)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(278, 95)
        Me.btnOptions.TabIndex = 0
        Me.btnOptions.Text = "Options"
        Me.btnOptions.UseVisualStyleBackColor = False
        '
        'btnRFID
        '
        Me.btnRFID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRFID.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnRFID.FlatAppearance.BorderSize = 2
        Me.btnRFID.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRFID.Location = New System.Drawing.Point(376, 446)
        Me.btnRFID.Name = "btnRFID"
        Me.btnRFID.Size = New System.Drawing.Size(278, 95)
        Me.btnRFID.TabIndex = 3
        Me.btnRFID.Text = "RFID Test"
        Me.btnRFID.UseVisualStyleBackColor = False
        '
        'btnOffline
        '
        Me.btnOffline.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOffline.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnOffline.FlatAppearance.BorderSize = 2
        Me.btnOffline.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOffline.Location = New System.Drawing.Point(45, 576)
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.Size = New System.Drawing.Size(278, 95)
        Me.btnOffline.TabIndex = 3
        Me.btnOffline.Text = "Offline"
        Me.btnOffline.UseVisualStyleBackColor = False
        '
        'btnDiagnostics
        '
        Me.btnDiagnostics.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDiagnostics.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnDiagnostics.FlatAppearance.BorderSize = 2
        Me.btnDiagnostics.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiagnostics.Location = New System.Drawing.Point(700, 66)
        Me.btnDiagnostics.Name = "btnDiagnostics"
        Me.btnDiagnostics.Size = New System.Drawing.Size(278, 95)
        Me.btnDiagnostics.TabIndex = 0
        Me.btnDiagnostics.Text = "Diagnostics"
        Me.btnDiagnostics.UseVisualStyleBackColor = False
        '
        'btnBarcodeTest
        '
        Me.btnBarcodeTest.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnBarcodeTest.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnBarcodeTest.FlatAppearance.BorderSize = 2
        Me.btnBarcodeTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBarcodeTest.Location = New System.Drawing.Point(45, 446)
        Me.btnBarcodeTest.Name = "btnBarcodeTest"
        Me.btnBarcodeTest.Size = New System.Drawing.Size(278, 95)
        Me.btnBarcodeTest.TabIndex = 0
        Me.btnBarcodeTest.Text = "Barcode Test"
        Me.btnBarcodeTest.UseVisualStyleBackColor = False
        '
        'btnUpdates
        '
        Me.btnUpdates.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnUpdates.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnUpdates.FlatAppearance.BorderSize = 2
        Me.btnUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdates.Location = New System.Drawing.Point(700, 316)
        Me.btnUpdates.Name = "btnUpdates"
        Me.btnUpdates.Size = New System.Drawing.Size(278, 95)
        Me.btnUpdates.TabIndex = 0
        Me.btnUpdates.Text = "Updates"
        Me.btnUpdates.UseVisualStyleBackColor = False
        '
        'btnStats
        '
        Me.btnStats.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnStats.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnStats.FlatAppearance.BorderSize = 2
        Me.btnStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStats.Location = New System.Drawing.Point(700, 446)
        Me.btnStats.Name = "btnStats"
        Me.btnStats.Size = New System.Drawing.Size(278, 95)
        Me.btnStats.TabIndex = 0
        Me.btnStats.Text = "Statistics"
        Me.btnStats.UseVisualStyleBackColor = False
        '
        'btnRFIDcreate
        '
        Me.btnRFIDcreate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRFIDcreate.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnRFIDcreate.FlatAppearance.BorderSize = 2
        Me.btnRFIDcreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRFIDcreate.Location = New System.Drawing.Point(376, 576)
        Me.btnRFIDcreate.Name = "btnRFIDcreate"
        Me.btnRFIDcreate.Size = New System.Drawing.Size(278, 95)
        Me.btnRFIDcreate.TabIndex = 3
        Me.btnRFIDcreate.Text = "RFID Tag Creator"
        Me.btnRFIDcreate.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(720, 552)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(275, 95)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "New feature Test"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'btnTurnOffComputer
        '
        Me.btnTurnOffComputer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTurnOffComputer.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnTurnOffComputer.FlatAppearance.BorderSize = 2
        Me.btnTurnOffComputer.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTurnOffComputer.Location = New System.Drawing.Point(376, 188)
        Me.btnTurnOffComputer.Name = "btnTurnOffComputer"
        Me.btnTurnOffComputer.Size = New System.Drawing.Size(278, 95)
        Me.btnTurnOffComputer.TabIndex = 0
        Me.btnTurnOffComputer.Text = "Turn Off Computer"
        Me.btnTurnOffComputer.UseVisualStyleBackColor = False
        '
        'lblPrompt
        '
        Me.lblPrompt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrompt.BackColor = System.Drawing.Color.Transparent
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblPrompt.Location = New System.Drawing.Point(48, 8)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(125, 32)
        Me.lblPrompt.TabIndex = 6
        Me.lblPrompt.Text = "Utilities"
        '
        'BlueLine1
        '
        Me.BlueLine1.BackColor = System.Drawing.Color.Transparent
        Me.BlueLine1.Location = New System.Drawing.Point(44, 44)
        Me.BlueLine1.Name = "BlueLine1"
        Me.BlueLine1.Size = New System.Drawing.Size(272, 8)
        Me.BlueLine1.TabIndex = 7
        '
        'frmUtilities
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.BlueLine1)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnOffline)
        Me.Controls.Add(Me.btnRFIDcreate)
        Me.Controls.Add(Me.btnRFID)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnDiagnostics)
        Me.Controls.Add(Me.btnAdvancedDiags)
        Me.Controls.Add(Me.btnTurnOffComputer)
        Me.Controls.Add(Me.btnRestartComputer)
        Me.Controls.Add(Me.btnExitProgram)
        Me.Controls.Add(Me.btnCleanScreen)
        Me.Controls.Add(Me.btnStats)
        Me.Controls.Add(Me.btnUpdates)
        Me.Controls.Add(Me.btnBarcodeTest)
        Me.Controls.Add(Me.btnCheckIn)
        Me.Name = "frmBackMenu"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCheckIn As System.Windows.Forms.Button
    Friend WithEvents btnCleanScreen As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnExitProgram As System.Windows.Forms.Button
    Friend WithEvents btnRestartComputer As System.Windows.Forms.Button
    Friend WithEvents btnAdvancedDiags As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnRFID As System.Windows.Forms.Button
    Friend WithEvents btnOffline As System.Windows.Forms.Button
    Friend WithEvents btnDiagnostics As System.Windows.Forms.Button
    Friend WithEvents btnBarcodeTest As System.Windows.Forms.Button
    Friend WithEvents btnUpdates As System.Windows.Forms.Button
    Friend WithEvents btnStats As System.Windows.Forms.Button
    Friend WithEvents btnRFIDcreate As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnTurnOffComputer As System.Windows.Forms.Button
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents BlueLine1 As GalviRio.BlueLine
End Class
