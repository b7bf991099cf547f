<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCard))
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.GrpVideo = New System.Windows.Forms.GroupBox()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.tmrVideoRepeat = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.tmrInactivity = New System.Windows.Forms.Timer(Me.components)
        Me.PnlMenuTools = New System.Windows.Forms.Panel()
        Me.btnSound = New System.Windows.Forms.Button()
        Me.tmrUltraCal = New System.Windows.Forms.Timer(Me.components)
        Me.lblDebug = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblImporting = New System.Windows.Forms.Label()
        Me.tmrLangVolumeReset = New System.Windows.Forms.Timer(Me.components)
        Me.lblTestInfo = New System.Windows.Forms.Label()
        Me.tmrFocus = New System.Windows.Forms.Timer(Me.components)
        Me.lblKeyEcho = New System.Windows.Forms.Label()
        Me.TmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.VerSep2 = New GalviRio.VerSep()
        Me.BtnCheckin1 = New GalviRio.btnCheckin()
        Me.btnDonate = New GalviRio.YellowButton()
        Me.btnOtherLang = New GalviRio.LangOther()
        Me.cmdCardEntry = New GalviRio.LangSel2()
        Me.btnSpanish = New GalviRio.LangCard()
        Me.btnEnglish = New GalviRio.LangCard()
        Me.HorSep1 = New GalviRio.BlueLine()
        Me.UcLine1 = New GalviRio.BlueLine()
        Me.VerSep1 = New GalviRio.VerSep()
        Me.GrpVideo.SuspendLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.ForeColor = System.Drawing.Color.White
        Me.lblPrompt.Location = New System.Drawing.Point(12, 106)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(387, 113)
        Me.lblPrompt.TabIndex = 1
        Me.lblPrompt.Text = "Welcome to the Self Checkout Station!"
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.ForeColor = System.Drawing.Color.Olive
        Me.lblVersion.Location = New System.Drawing.Point(12, 738)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(162, 16)
        Me.lblVersion.TabIndex = 6
        Me.lblVersion.Text = "GalviRio"
        '
        'GrpVideo
        '
        Me.GrpVideo.Controls.Add(Me.Player)
        Me.GrpVideo.Location = New System.Drawing.Point(453, 86)
        Me.GrpVideo.Name = "GrpVideo"
        Me.GrpVideo.Size = New System.Drawing.Size(533, 410)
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
        Me.Player.Size = New System.Drawing.Size(527, 395)
        Me.Player.TabIndex = 1
        Me.Player.TabStop = False
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(12, 236)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(387, 182)
        Me.lblInfo.TabIndex = 1
        Me.lblInfo.Text = "Please scan your library card by placing it in the tray."
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.BackColor = System.Drawing.Color.Transparent
        Me.btnSend.Location = New System.Drawing.Point(796, 508)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 7
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'tmrVideoRepeat
        '
        Me.tmrVideoRepeat.Enabled = True
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        '
        'tmrInactivity
        '
        Me.tmrInactivity.Enabled = True
        Me.tmrInactivity.Interval = 200
        '
        'PnlMenuTools
        '
        Me.PnlMenuTools.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlMenuTools.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PnlMenuTools.Location = New System.Drawing.Point(835, 628)
        Me.PnlMenuTools.Name = "PnlMenuTools"
        Me.PnlMenuTools.Size = New System.Drawing.Size(179, 130)
        Me.PnlMenuTools.TabIndex = 8
        '
        'btnSound
        '
        Me.btnSound.BackColor = System.Drawing.SystemColors.Control
        Me.btnSound.BackgroundImage = My.Resources.Resources.SoundOn
        Me.btnSound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSound.Location = New System.Drawing.Point(880, 506)
        Me.btnSound.Name = "btnSound"
        Me.btnSound.Size = New System.Drawing.Size(108, 105)
        Me.btnSound.TabIndex = 9
        Me.btnSound.TabStop = False
        Me.btnSound.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSound.UseVisualStyleBackColor = False
        Me.btnSound.Visible = False
        '
        'tmrUltraCal
        '
        Me.tmrUltraCal.Enabled = True
        Me.tmrUltraCal.Interval = 5000
        '
        'lblDebug
        '
        Me.lblDebug.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDebug.ForeColor = System.Drawing.Color.Olive
        Me.lblDebug.Location = New System.Drawing.Point(455, 501)
        Me.lblDebug.Name = "lblDebug"
        Me.lblDebug.Size = New System.Drawing.Size(95, 15)
        Me.lblDebug.TabIndex = 6
        Me.lblDebug.Text = "Debug"
        Me.lblDebug.Visible = False
        '
        'lblTime
        '
        Me.lblTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTime.ForeColor = System.Drawing.Color.Olive
        Me.lblTime.Location = New System.Drawing.Point(787, 738)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(217, 13)
        Me.lblTime.TabIndex = 11
        Me.lblTime.Text = "Time"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblImporting
        '
        Me.lblImporting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImporting.ForeColor = System.Drawing.Color.Olive
        Me.lblImporting.Location = New System.Drawing.Point(216, 740)
        Me.lblImporting.Name = "lblImporting"
        Me.lblImporting.Size = New System.Drawing.Size(114, 18)
        Me.lblImporting.TabIndex = 14
        Me.lblImporting.Text = "Importing"
        Me.lblImporting.Visible = False
        '
        'tmrLangVolumeReset
        '
        Me.tmrLangVolumeReset.Interval = 2000
        '
        'lblTestInfo
        '
        Me.lblTestInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTestInfo.ForeColor = System.Drawing.Color.Olive
        Me.lblTestInfo.Location = New System.Drawing.Point(559, 738)
        Me.lblTestInfo.Name = "lblTestInfo"
        Me.lblTestInfo.Size = New System.Drawing.Size(217, 13)
        Me.lblTestInfo.TabIndex = 11
        Me.lblTestInfo.Text = "Test"
        Me.lblTestInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblTestInfo.Visible = False
        '
        'tmrFocus
        '
        Me.tmrFocus.Interval = 30000
        '
        'lblKeyEcho
        '
        Me.lblKeyEcho.BackColor = System.Drawing.Color.Bisque
        Me.lblKeyEcho.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeyEcho.Location = New System.Drawing.Point(27, 458)
        Me.lblKeyEcho.Name = "lblKeyEcho"
        Me.lblKeyEcho.Size = New System.Drawing.Size(358, 33)
        Me.lblKeyEcho.TabIndex = 20
        Me.lblKeyEcho.Text = "KeyEcho"
        '
        'TmrBlink
        '
        Me.TmrBlink.Enabled = True
        '
        'VerSep2
        '
        Me.VerSep2.ForeColor = System.Drawing.Color.White
        Me.VerSep2.Location = New System.Drawing.Point(0, 91)
        Me.VerSep2.Name = "VerSep2"
        Me.VerSep2.Size = New System.Drawing.Size(1, 405)
        Me.VerSep2.TabIndex = 17
        '
        'BtnCheckin1
        '
        Me.BtnCheckin1.Location = New System.Drawing.Point(395, 525)
        Me.BtnCheckin1.Name = "BtnCheckin1"
        Me.BtnCheckin1.Size = New System.Drawing.Size(190, 95)
        Me.BtnCheckin1.TabIndex = 16
        Me.BtnCheckin1.TextBig = "Check-In" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Items..."
        Me.BtnCheckin1.Visible = False
        '
        'btnDonate
        '
        Me.btnDonate.Location = New System.Drawing.Point(588, 633)
        Me.btnDonate.Name = "btnDonate"
        Me.btnDonate.Size = New System.Drawing.Size(188, 104)
        Me.btnDonate.TabIndex = 15
        Me.btnDonate.TextBig = "Donate"
        Me.btnDonate.Visible = False
        '
        'btnOtherLang
        '
        Me.btnOtherLang.Location = New System.Drawing.Point(395, 630)
        Me.btnOtherLang.Name = "btnOtherLang"
        Me.btnOtherLang.Size = New System.Drawing.Size(190, 95)
        Me.btnOtherLang.TabIndex = 13
        Me.btnOtherLang.TextBig = "Other" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Languages..."
        Me.btnOtherLang.Visible = False
        '
        'cmdCardEntry
        '
        Me.cmdCardEntry.Location = New System.Drawing.Point(15, 525)
        Me.cmdCardEntry.Name = "cmdCardEntry"
        Me.cmdCardEntry.Size = New System.Drawing.Size(180, 95)
        Me.cmdCardEntry.TabIndex = 12
        Me.cmdCardEntry.TextBig = "Enter My Card Number"
        '
        'btnSpanish
        '
        Me.btnSpanish.Location = New System.Drawing.Point(205, 630)
        Me.btnSpanish.Name = "btnSpanish"
        Me.btnSpanish.Size = New System.Drawing.Size(180, 95)
        Me.btnSpanish.TabIndex = 10
        Me.btnSpanish.TextBig = "Español"
        Me.btnSpanish.Visible = False
        '
        'btnEnglish
        '
        Me.btnEnglish.Location = New System.Drawing.Point(15, 630)
        Me.btnEnglish.Name = "btnEnglish"
        Me.btnEnglish.Size = New System.Drawing.Size(180, 95)
        Me.btnEnglish.TabIndex = 10
        Me.btnEnglish.TextBig = "English"
        Me.btnEnglish.Visible = False
        '
        'HorSep1
        '
        Me.HorSep1.ForeColor = System.Drawing.Color.White
        Me.HorSep1.Location = New System.Drawing.Point(0, 91)
        Me.HorSep1.Name = "HorSep1"
        Me.HorSep1.Size = New System.Drawing.Size(416, 10)
        Me.HorSep1.TabIndex = 4
        '
        'UcLine1
        '
        Me.UcLine1.ForeColor = System.Drawing.Color.White
        Me.UcLine1.Location = New System.Drawing.Point(0, 495)
        Me.UcLine1.Name = "UcLine1"
        Me.UcLine1.Size = New System.Drawing.Size(417, 10)
        Me.UcLine1.TabIndex = 4
        '
        'VerSep1
        '
        Me.VerSep1.ForeColor = System.Drawing.Color.White
        Me.VerSep1.Location = New System.Drawing.Point(416, 91)
        Me.VerSep1.Name = "VerSep1"
        Me.VerSep1.Size = New System.Drawing.Size(12, 407)
        Me.VerSep1.TabIndex = 2
        '
        'frmCard
        '
        Me.AcceptButton = Me.btnSend
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblKeyEcho)
        Me.Controls.Add(Me.VerSep2)
        Me.Controls.Add(Me.BtnCheckin1)
        Me.Controls.Add(Me.btnDonate)
        Me.Controls.Add(Me.lblImporting)
        Me.Controls.Add(Me.btnOtherLang)
        Me.Controls.Add(Me.cmdCardEntry)
        Me.Controls.Add(Me.lblTestInfo)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.btnSpanish)
        Me.Controls.Add(Me.btnEnglish)
        Me.Controls.Add(Me.btnSound)
        Me.Controls.Add(Me.PnlMenuTools)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.HorSep1)
        Me.Controls.Add(Me.UcLine1)
        Me.Controls.Add(Me.VerSep1)
        Me.Controls.Add(Me.GrpVideo)
        Me.Controls.Add(Me.lblDebug)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnSend)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCard"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GrpVideo.ResumeLayout(False)
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblPrompt As Label
    Friend WithEvents UcLine1 As BlueLine
    Friend WithEvents Player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents tmrVideoRepeat As Timer
    Friend WithEvents btnSend As Button
    Friend WithEvents lblVersion As Label
    Friend WithEvents VerSep1 As VerSep
    Friend WithEvents tmrMain As Timer
    Friend WithEvents lblInfo As Label
    Friend WithEvents GrpVideo As GroupBox
    Friend WithEvents tmrInactivity As Timer
    Friend WithEvents PnlMenuTools As Panel
    Friend WithEvents btnSound As Button
    Friend WithEvents btnEnglish As LangCard
    Friend WithEvents btnSpanish As LangCard
    Friend WithEvents tmrUltraCal As Timer
    Friend WithEvents lblDebug As Label
    Friend WithEvents lblTime As Label
    Friend WithEvents cmdCardEntry As LangSel2
    Friend WithEvents btnOtherLang As LangOther
    Friend WithEvents lblImporting As Label
    Friend WithEvents btnDonate As YellowButton
    Friend WithEvents BtnCheckin1 As btnCheckin
    Friend WithEvents tmrLangVolumeReset As Timer
    Friend WithEvents HorSep1 As BlueLine
    Friend WithEvents VerSep2 As VerSep
    Friend WithEvents lblTestInfo As Label
    Friend WithEvents tmrFocus As Timer
    Friend WithEvents lblKeyEcho As Label
    Friend WithEvents TmrBlink As Timer
End Class
