<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditSwipe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreditSwipe))
        Me.btnCancelSwipe = New System.Windows.Forms.Button()
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.GrpVideo = New System.Windows.Forms.GroupBox()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.tmrVideoRepeat = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblExpired = New System.Windows.Forms.Label()
        Me.tmrExpiredMessage = New System.Windows.Forms.Timer(Me.components)
        Me.GrpVideo.SuspendLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelSwipe
        '
        Me.btnCancelSwipe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancelSwipe.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelSwipe.Location = New System.Drawing.Point(398, 465)
        Me.btnCancelSwipe.Name = "btnCancelSwipe"
        Me.btnCancelSwipe.Size = New System.Drawing.Size(228, 104)
        Me.btnCancelSwipe.TabIndex = 0
        Me.btnCancelSwipe.Text = "Cancel"
        Me.btnCancelSwipe.UseVisualStyleBackColor = False
        '
        'tmrTimeout
        '
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(984, 108)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Please swipe your card now. (Credit or Debit)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrUpdate
        '
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Location = New System.Drawing.Point(745, 736)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(267, 23)
        Me.lblStatus.TabIndex = 8
        Me.lblStatus.Text = "coinop status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblTimer
        '
        Me.lblTimer.BackColor = System.Drawing.Color.Transparent
        Me.lblTimer.Location = New System.Drawing.Point(469, 572)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(86, 20)
        Me.lblTimer.TabIndex = 8
        Me.lblTimer.Text = ":10"
        Me.lblTimer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GrpVideo
        '
        Me.GrpVideo.BackColor = System.Drawing.Color.Transparent
        Me.GrpVideo.Controls.Add(Me.Player)
        Me.GrpVideo.Location = New System.Drawing.Point(903, 141)
        Me.GrpVideo.Name = "GrpVideo"
        Me.GrpVideo.Size = New System.Drawing.Size(513, 388)
        Me.GrpVideo.TabIndex = 14
        Me.GrpVideo.TabStop = False
        Me.GrpVideo.Visible = False
        '
        'Player
        '
        Me.Player.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Player.Enabled = True
        Me.Player.Location = New System.Drawing.Point(3, 10)
        Me.Player.Name = "Player"
        Me.Player.OcxState = CType(resources.GetObject("Player.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Player.Size = New System.Drawing.Size(507, 373)
        Me.Player.TabIndex = 1
        Me.Player.TabStop = False
        Me.Player.Visible = False
        '
        'tmrVideoRepeat
        '
        Me.tmrVideoRepeat.Enabled = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(319, 141)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.PictureBox1.Size = New System.Drawing.Size(386, 208)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'lblExpired
        '
        Me.lblExpired.BackColor = System.Drawing.Color.Red
        Me.lblExpired.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpired.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpired.ForeColor = System.Drawing.Color.White
        Me.lblExpired.Location = New System.Drawing.Point(319, 352)
        Me.lblExpired.Name = "lblExpired"
        Me.lblExpired.Size = New System.Drawing.Size(386, 64)
        Me.lblExpired.TabIndex = 16
        Me.lblExpired.Text = "Card is Expired"
        Me.lblExpired.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblExpired.Visible = False
        '
        'tmrExpiredMessage
        '
        Me.tmrExpiredMessage.Enabled = True
        '
        'frmCreditSwipe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblExpired)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GrpVideo)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancelSwipe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCreditSwipe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PrintReceipt"
        Me.GrpVideo.ResumeLayout(False)
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnCancelSwipe As System.Windows.Forms.Button
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents GrpVideo As System.Windows.Forms.GroupBox
    Friend WithEvents Player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents tmrVideoRepeat As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblExpired As System.Windows.Forms.Label
    Friend WithEvents tmrExpiredMessage As System.Windows.Forms.Timer
End Class
