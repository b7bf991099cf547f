<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCheckOut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCheckOut))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.GrpVideo = New System.Windows.Forms.GroupBox()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.lblDebug2 = New System.Windows.Forms.Label()
        Me.lblDebug3 = New System.Windows.Forms.Label()
        Me.lblDebug = New System.Windows.Forms.Label()
        Me.btnSound = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.lblDone = New System.Windows.Forms.Label()
        Me.grpCheckOut = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.dMediaType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dDateDue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlOverride = New System.Windows.Forms.Panel()
        Me.tmrVideoRepeat = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAmtDue = New System.Windows.Forms.Label()
        Me.txtAmtDue = New System.Windows.Forms.TextBox()
        Me.tmrAutoExit = New System.Windows.Forms.Timer(Me.components)
        Me.lblOfflineDueDate = New System.Windows.Forms.Label()
        Me.BtnMyAccount1 = New GalviRio.btnMyAccount()
        Me.btnDonePay = New GalviRio.BlueButton()
        Me.btnDoneNew = New GalviRio.BlueButton()
        Me.cmdItemEntry = New GalviRio.LangSel2()
        Me.UcLine1 = New GalviRio.BlueLine()
        Me.VerSep1 = New GalviRio.VerSep()
        Me.lblKeyEcho = New System.Windows.Forms.Label()
        Me.TmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.GrpVideo.SuspendLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCheckOut.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(12, 93)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(535, 81)
        Me.lblInfo.TabIndex = 1
        Me.lblInfo.Text = "Scan your first item by placing it in the tray." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'GrpVideo
        '
        Me.GrpVideo.Controls.Add(Me.Player)
        Me.GrpVideo.Location = New System.Drawing.Point(592, 12)
        Me.GrpVideo.Name = "GrpVideo"
        Me.GrpVideo.Size = New System.Drawing.Size(420, 324)
        Me.GrpVideo.TabIndex = 2
        Me.GrpVideo.TabStop = False
        '
        'Player
        '
        Me.Player.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Player.Enabled = True
        Me.Player.Location = New System.Drawing.Point(3, 10)
        Me.Player.Name = "Player"
        Me.Player.OcxState = CType(resources.GetObject("Player.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Player.Size = New System.Drawing.Size(412, 309)
        Me.Player.TabIndex = 1
        Me.Player.TabStop = False
        '
        'lblDebug2
        '
        Me.lblDebug2.AutoSize = True
        Me.lblDebug2.Location = New System.Drawing.Point(848, 396)
        Me.lblDebug2.Name = "lblDebug2"
        Me.lblDebug2.Size = New System.Drawing.Size(39, 13)
        Me.lblDebug2.TabIndex = 11
        Me.lblDebug2.Text = "Debug"
        Me.lblDebug2.Visible = False
        '
        'lblDebug3
        '
        Me.lblDebug3.AutoSize = True
        Me.lblDebug3.Location = New System.Drawing.Point(804, 380)
        Me.lblDebug3.Name = "lblDebug3"
        Me.lblDebug3.Size = New System.Drawing.Size(39, 13)
        Me.lblDebug3.TabIndex = 11
        Me.lblDebug3.Text = "Debug"
        Me.lblDebug3.Visible = False
        '
        'lblDebug
        '
        Me.lblDebug.AutoSize = True
        Me.lblDebug.Location = New System.Drawing.Point(844, 380)
        Me.lblDebug.Name = "lblDebug"
        Me.lblDebug.Size = New System.Drawing.Size(39, 13)
        Me.lblDebug.TabIndex = 11
        Me.lblDebug.Text = "Debug"
        Me.lblDebug.Visible = False
        '
        'btnSound
        '
        Me.btnSound.BackColor = System.Drawing.SystemColors.Control
        Me.btnSound.BackgroundImage = My.Resources.Resources.SoundOn
        Me.btnSound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSound.Location = New System.Drawing.Point(888, 348)
        Me.btnSound.Name = "btnSound"
        Me.btnSound.Size = New System.Drawing.Size(108, 105)
        Me.btnSound.TabIndex = 10
        Me.btnSound.TabStop = False
        Me.btnSound.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSound.UseVisualStyleBackColor = False
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.BackColor = System.Drawing.SystemColors.Control
        Me.btnSend.Location = New System.Drawing.Point(820, 420)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(45, 23)
        Me.btnSend.TabIndex = 7
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'lblPrompt
        '
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.ForeColor = System.Drawing.Color.White
        Me.lblPrompt.Location = New System.Drawing.Point(13, 23)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(531, 70)
        Me.lblPrompt.TabIndex = 1
        Me.lblPrompt.Text = "Hello"
        '
        'lblDone
        '
        Me.lblDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDone.ForeColor = System.Drawing.Color.White
        Me.lblDone.Location = New System.Drawing.Point(4, 215)
        Me.lblDone.Name = "lblDone"
        Me.lblDone.Size = New System.Drawing.Size(216, 89)
        Me.lblDone.TabIndex = 1
        Me.lblDone.Text = "Touch here to Exit -->"
        Me.lblDone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpCheckOut
        '
        Me.grpCheckOut.Controls.Add(Me.dgv)
        Me.grpCheckOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCheckOut.ForeColor = System.Drawing.Color.White
        Me.grpCheckOut.Location = New System.Drawing.Point(20, 384)
        Me.grpCheckOut.Name = "grpCheckOut"
        Me.grpCheckOut.Size = New System.Drawing.Size(784, 324)
        Me.grpCheckOut.TabIndex = 2
        Me.grpCheckOut.TabStop = False
        Me.grpCheckOut.Text = "Items Checked Out"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dMediaType, Me.dTitle, Me.dDateDue, Me.dPrice})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgv.Location = New System.Drawing.Point(3, 22)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.dgv.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgv.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        Me.dgv.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv.RowTemplate.Height = 26
        Me.dgv.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(778, 299)
        Me.dgv.TabIndex = 6
        '
        'dMediaType
        '
        Me.dMediaType.HeaderText = "Item"
        Me.dMediaType.Name = "dMediaType"
        Me.dMediaType.ReadOnly = True
        Me.dMediaType.Width = 92
        '
        'dTitle
        '
        Me.dTitle.HeaderText = "Title"
        Me.dTitle.Name = "dTitle"
        Me.dTitle.ReadOnly = True
        Me.dTitle.Width = 435
        '
        'dDateDue
        '
        Me.dDateDue.HeaderText = "Due Date"
        Me.dDateDue.Name = "dDateDue"
        Me.dDateDue.ReadOnly = True
        Me.dDateDue.Width = 135
        '
        'dPrice
        '
        Me.dPrice.HeaderText = "Price"
        Me.dPrice.Name = "dPrice"
        Me.dPrice.ReadOnly = True
        Me.dPrice.Width = 130
        '
        'pnlOverride
        '
        Me.pnlOverride.Location = New System.Drawing.Point(830, 716)
        Me.pnlOverride.Name = "pnlOverride"
        Me.pnlOverride.Size = New System.Drawing.Size(180, 39)
        Me.pnlOverride.TabIndex = 6
        '
        'tmrVideoRepeat
        '
        Me.tmrVideoRepeat.Enabled = True
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(796, 348)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Debug"
        Me.Label1.Visible = False
        '
        'lblAmtDue
        '
        Me.lblAmtDue.AutoSize = True
        Me.lblAmtDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmtDue.ForeColor = System.Drawing.Color.White
        Me.lblAmtDue.Location = New System.Drawing.Point(508, 716)
        Me.lblAmtDue.Name = "lblAmtDue"
        Me.lblAmtDue.Size = New System.Drawing.Size(153, 26)
        Me.lblAmtDue.TabIndex = 11
        Me.lblAmtDue.Text = "Amount Due ="
        '
        'txtAmtDue
        '
        Me.txtAmtDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtDue.Location = New System.Drawing.Point(668, 716)
        Me.txtAmtDue.Name = "txtAmtDue"
        Me.txtAmtDue.Size = New System.Drawing.Size(120, 32)
        Me.txtAmtDue.TabIndex = 13
        Me.txtAmtDue.Text = "$ 0.00"
        Me.txtAmtDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tmrAutoExit
        '
        Me.tmrAutoExit.Interval = 1000
        '
        'lblOfflineDueDate
        '
        Me.lblOfflineDueDate.AutoSize = True
        Me.lblOfflineDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfflineDueDate.ForeColor = System.Drawing.Color.White
        Me.lblOfflineDueDate.Location = New System.Drawing.Point(20, 720)
        Me.lblOfflineDueDate.Name = "lblOfflineDueDate"
        Me.lblOfflineDueDate.Size = New System.Drawing.Size(351, 26)
        Me.lblOfflineDueDate.TabIndex = 11
        Me.lblOfflineDueDate.Text = "*DVDs due=2/14, other items=2/28"
        Me.lblOfflineDueDate.Visible = False
        '
        'BtnMyAccount1
        '
        Me.BtnMyAccount1.Location = New System.Drawing.Point(844, 568)
        Me.BtnMyAccount1.Name = "BtnMyAccount1"
        Me.BtnMyAccount1.Size = New System.Drawing.Size(148, 132)
        Me.BtnMyAccount1.TabIndex = 16
        Me.BtnMyAccount1.TextBig = "View" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "My" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Account"
        Me.BtnMyAccount1.Visible = False
        '
        'btnDonePay
        '
        Me.btnDonePay.Location = New System.Drawing.Point(352, 187)
        Me.btnDonePay.Name = "btnDonePay"
        Me.btnDonePay.Size = New System.Drawing.Size(224, 128)
        Me.btnDonePay.TabIndex = 15
        Me.btnDonePay.TextBig = "Done"
        Me.btnDonePay.TextSmall = "Pay"
        Me.btnDonePay.Visible = False
        '
        'btnDoneNew
        '
        Me.btnDoneNew.Location = New System.Drawing.Point(228, 187)
        Me.btnDoneNew.Name = "btnDoneNew"
        Me.btnDoneNew.Size = New System.Drawing.Size(224, 128)
        Me.btnDoneNew.TabIndex = 15
        Me.btnDoneNew.TextBig = "Done?"
        Me.btnDoneNew.TextSmall = "Press ENTER"
        '
        'cmdItemEntry
        '
        Me.cmdItemEntry.Location = New System.Drawing.Point(812, 468)
        Me.cmdItemEntry.Name = "cmdItemEntry"
        Me.cmdItemEntry.Size = New System.Drawing.Size(180, 95)
        Me.cmdItemEntry.TabIndex = 5
        Me.cmdItemEntry.TextBig = "Enter Item Number"
        '
        'UcLine1
        '
        Me.UcLine1.ForeColor = System.Drawing.Color.White
        Me.UcLine1.Location = New System.Drawing.Point(0, 374)
        Me.UcLine1.Name = "UcLine1"
        Me.UcLine1.Size = New System.Drawing.Size(586, 2)
        Me.UcLine1.TabIndex = 17
        '
        'VerSep1
        '
        Me.VerSep1.ForeColor = System.Drawing.Color.White
        Me.VerSep1.Location = New System.Drawing.Point(586, 0)
        Me.VerSep1.Name = "VerSep1"
        Me.VerSep1.Size = New System.Drawing.Size(2, 374)
        Me.VerSep1.TabIndex = 2
        '
        'lblKeyEcho
        '
        Me.lblKeyEcho.BackColor = System.Drawing.Color.Bisque
        Me.lblKeyEcho.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeyEcho.Location = New System.Drawing.Point(20, 330)
        Me.lblKeyEcho.Name = "lblKeyEcho"
        Me.lblKeyEcho.Size = New System.Drawing.Size(358, 33)
        Me.lblKeyEcho.TabIndex = 21
        Me.lblKeyEcho.Text = "KeyEcho"
        '
        'TmrBlink
        '
        Me.TmrBlink.Enabled = True
        '
        'FrmCheckOut
        '
        Me.AcceptButton = Me.btnSend
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblKeyEcho)
        Me.Controls.Add(Me.VerSep1)
        Me.Controls.Add(Me.UcLine1)
        Me.Controls.Add(Me.BtnMyAccount1)
        Me.Controls.Add(Me.lblOfflineDueDate)
        Me.Controls.Add(Me.btnDonePay)
        Me.Controls.Add(Me.btnDoneNew)
        Me.Controls.Add(Me.txtAmtDue)
        Me.Controls.Add(Me.lblAmtDue)
        Me.Controls.Add(Me.pnlOverride)
        Me.Controls.Add(Me.grpCheckOut)
        Me.Controls.Add(Me.cmdItemEntry)
        Me.Controls.Add(Me.btnSound)
        Me.Controls.Add(Me.lblDebug2)
        Me.Controls.Add(Me.lblDebug3)
        Me.Controls.Add(Me.lblDebug)
        Me.Controls.Add(Me.lblDone)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.GrpVideo)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCheckOut"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GrpVideo.ResumeLayout(False)
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCheckOut.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents GrpVideo As System.Windows.Forms.GroupBox
    Friend WithEvents Player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents tmrVideoRepeat As System.Windows.Forms.Timer
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents grpCheckOut As System.Windows.Forms.GroupBox
    Friend WithEvents lblDone As System.Windows.Forms.Label
    Friend WithEvents btnSound As System.Windows.Forms.Button
    Friend WithEvents lblDebug As System.Windows.Forms.Label
    Friend WithEvents lblDebug2 As System.Windows.Forms.Label
    Friend WithEvents lblDebug3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdItemEntry As GalviRio.LangSel2
    Friend WithEvents pnlOverride As System.Windows.Forms.Panel
    Friend WithEvents lblAmtDue As System.Windows.Forms.Label
    Friend WithEvents txtAmtDue As System.Windows.Forms.TextBox
    Friend WithEvents btnDoneNew As GalviRio.BlueButton
    Friend WithEvents tmrAutoExit As System.Windows.Forms.Timer
    Friend WithEvents btnDonePay As GalviRio.BlueButton
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents dMediaType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dDateDue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblOfflineDueDate As System.Windows.Forms.Label
    Friend WithEvents BtnMyAccount1 As GalviRio.btnMyAccount
    Friend WithEvents UcLine1 As GalviRio.BlueLine
    Friend WithEvents VerSep1 As GalviRio.VerSep
    Friend WithEvents lblKeyEcho As System.Windows.Forms.Label
    Friend WithEvents TmrBlink As System.Windows.Forms.Timer
End Class
