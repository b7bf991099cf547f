<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFID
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnInventory = New System.Windows.Forms.Button()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.btnRFoff = New System.Windows.Forms.Button()
        Me.lblTmr = New System.Windows.Forms.Label()
        Me.btnClearLog = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.lvItems = New System.Windows.Forms.ListView()
        Me.TAGUID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DSFIDcol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCnt = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSelectedTag = New System.Windows.Forms.TextBox()
        Me.btnSysInfo = New System.Windows.Forms.Button()
        Me.txtAFI = New System.Windows.Forms.TextBox()
        Me.txtWriteAFI = New System.Windows.Forms.TextBox()
        Me.btnWriteAFI = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnReadMem = New System.Windows.Forms.Button()
        Me.txtMemRead = New System.Windows.Forms.TextBox()
        Me.txtWriteMem = New System.Windows.Forms.TextBox()
        Me.btnWriteMem = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(364, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "RFID... This form is normally invisible but can be made visible for diagnostics"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'btnInventory
        '
        Me.btnInventory.Location = New System.Drawing.Point(524, 73)
        Me.btnInventory.Name = "btnInventory"
        Me.btnInventory.Size = New System.Drawing.Size(85, 25)
        Me.btnInventory.TabIndex = 1
        Me.btnInventory.Text = "Inventory"
        Me.btnInventory.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtLog.Location = New System.Drawing.Point(15, 295)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(1104, 145)
        Me.txtLog.TabIndex = 2
        '
        'btnRFoff
        '
        Me.btnRFoff.Location = New System.Drawing.Point(524, 133)
        Me.btnRFoff.Name = "btnRFoff"
        Me.btnRFoff.Size = New System.Drawing.Size(85, 23)
        Me.btnRFoff.TabIndex = 4
        Me.btnRFoff.Text = "RF Off"
        Me.btnRFoff.UseVisualStyleBackColor = True
        '
        'lblTmr
        '
        Me.lblTmr.AutoSize = True
        Me.lblTmr.Location = New System.Drawing.Point(170, 275)
        Me.lblTmr.Name = "lblTmr"
        Me.lblTmr.Size = New System.Drawing.Size(33, 13)
        Me.lblTmr.TabIndex = 5
        Me.lblTmr.Text = "Timer"
        '
        'btnClearLog
        '
        Me.btnClearLog.Location = New System.Drawing.Point(15, 265)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(75, 23)
        Me.btnClearLog.TabIndex = 7
        Me.btnClearLog.Text = "Clear Log"
        Me.btnClearLog.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Counter"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(529, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Status:"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(579, 43)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(50, 15)
        Me.lblStatus.TabIndex = 10
        Me.lblStatus.Text = "Ready"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(524, 103)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(85, 23)
        Me.btnReset.TabIndex = 11
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'lvItems
        '
        Me.lvItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TAGUID, Me.DSFIDcol})
        Me.lvItems.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItems.Location = New System.Drawing.Point(12, 39)
        Me.lvItems.Name = "lvItems"
        Me.lvItems.Size = New System.Drawing.Size(495, 215)
        Me.lvItems.TabIndex = 12
        Me.lvItems.UseCompatibleStateImageBehavior = False
        Me.lvItems.View = System.Windows.Forms.View.Details
        '
        'TAGUID
        '
        Me.TAGUID.Text = "UID"
        Me.TAGUID.Width = 230
        '
        'DSFIDcol
        '
        Me.DSFIDcol.Text = "DSFID"
        Me.DSFIDcol.Width = 69
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(360, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Total:"
        '
        'lblCnt
        '
        Me.lblCnt.AutoSize = True
        Me.lblCnt.Location = New System.Drawing.Point(415, 270)
        Me.lblCnt.Name = "lblCnt"
        Me.lblCnt.Size = New System.Drawing.Size(13, 13)
        Me.lblCnt.TabIndex = 8
        Me.lblCnt.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(629, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Selected Tag:"
        '
        'txtSelectedTag
        '
        Me.txtSelectedTag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSelectedTag.Location = New System.Drawing.Point(629, 73)
        Me.txtSelectedTag.Name = "txtSelectedTag"
        Me.txtSelectedTag.Size = New System.Drawing.Size(195, 20)
        Me.txtSelectedTag.TabIndex = 13
        '
        'btnSysInfo
        '
        Me.btnSysInfo.Location = New System.Drawing.Point(629, 103)
        Me.btnSysInfo.Name = "btnSysInfo"
        Me.btnSysInfo.Size = New System.Drawing.Size(80, 23)
        Me.btnSysInfo.TabIndex = 14
        Me.btnSysInfo.Text = "Get AFI"
        Me.btnSysInfo.UseVisualStyleBackColor = True
        '
        'txtAFI
        '
        Me.txtAFI.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAFI.Location = New System.Drawing.Point(719, 103)
        Me.txtAFI.Name = "txtAFI"
        Me.txtAFI.Size = New System.Drawing.Size(105, 20)
        Me.txtAFI.TabIndex = 13
        '
        'txtWriteAFI
        '
        Me.txtWriteAFI.Location = New System.Drawing.Point(629, 138)
        Me.txtWriteAFI.Name = "txtWriteAFI"
        Me.txtWriteAFI.Size = New System.Drawing.Size(45, 20)
        Me.txtWriteAFI.TabIndex = 15
        Me.txtWriteAFI.Text = "0"
        '
        'btnWriteAFI
        '
        Me.btnWriteAFI.Location = New System.Drawing.Point(729, 138)
        Me.btnWriteAFI.Name = "btnWriteAFI"
        Me.btnWriteAFI.Size = New System.Drawing.Size(95, 23)
        Me.btnWriteAFI.TabIndex = 16
        Me.btnWriteAFI.Text = "WriteAFI"
        Me.btnWriteAFI.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(684, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Dec"
        '
        'btnReadMem
        '
        Me.btnReadMem.Location = New System.Drawing.Point(524, 168)
        Me.btnReadMem.Name = "btnReadMem"
        Me.btnReadMem.Size = New System.Drawing.Size(85, 23)
        Me.btnReadMem.TabIndex = 17
        Me.btnReadMem.Text = "Read Mem"
        Me.btnReadMem.UseVisualStyleBackColor = True
        '
        'txtMemRead
        '
        Me.txtMemRead.Location = New System.Drawing.Point(629, 168)
        Me.txtMemRead.Name = "txtMemRead"
        Me.txtMemRead.Size = New System.Drawing.Size(195, 20)
        Me.txtMemRead.TabIndex = 18
        '
        'txtWriteMem
        '
        Me.txtWriteMem.Location = New System.Drawing.Point(524, 203)
        Me.txtWriteMem.Name = "txtWriteMem"
        Me.txtWriteMem.Size = New System.Drawing.Size(195, 20)
        Me.txtWriteMem.TabIndex = 18
        '
        'btnWriteMem
        '
        Me.btnWriteMem.Location = New System.Drawing.Point(729, 203)
        Me.btnWriteMem.Name = "btnWriteMem"
        Me.btnWriteMem.Size = New System.Drawing.Size(95, 23)
        Me.btnWriteMem.TabIndex = 19
        Me.btnWriteMem.Text = "Write Mem"
        Me.btnWriteMem.UseVisualStyleBackColor = True
        '
        'frmRFID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 452)
        Me.Controls.Add(Me.btnWriteMem)
        Me.Controls.Add(Me.txtWriteMem)
        Me.Controls.Add(Me.txtMemRead)
        Me.Controls.Add(Me.btnReadMem)
        Me.Controls.Add(Me.btnWriteAFI)
        Me.Controls.Add(Me.txtWriteAFI)
        Me.Controls.Add(Me.btnSysInfo)
        Me.Controls.Add(Me.txtAFI)
        Me.Controls.Add(Me.txtSelectedTag)
        Me.Controls.Add(Me.lvItems)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCnt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnClearLog)
        Me.Controls.Add(Me.lblTmr)
        Me.Controls.Add(Me.btnRFoff)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.btnInventory)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmRFID"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "RFID"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnInventory As System.Windows.Forms.Button
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents btnRFoff As System.Windows.Forms.Button
    Friend WithEvents lblTmr As System.Windows.Forms.Label
    Friend WithEvents btnClearLog As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lvItems As System.Windows.Forms.ListView
    Friend WithEvents TAGUID As System.Windows.Forms.ColumnHeader
    Friend WithEvents DSFIDcol As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCnt As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSelectedTag As System.Windows.Forms.TextBox
    Friend WithEvents btnSysInfo As System.Windows.Forms.Button
    Friend WithEvents txtAFI As System.Windows.Forms.TextBox
    Friend WithEvents txtWriteAFI As System.Windows.Forms.TextBox
    Friend WithEvents btnWriteAFI As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnReadMem As System.Windows.Forms.Button
    Friend WithEvents txtMemRead As System.Windows.Forms.TextBox
    Friend WithEvents txtWriteMem As System.Windows.Forms.TextBox
    Friend WithEvents btnWriteMem As System.Windows.Forms.Button
End Class
