<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaseOpener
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaseOpener))
        Me.btnExit = New System.Windows.Forms.Button()
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GrpVideo = New System.Windows.Forms.GroupBox()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrVideoRepeat = New System.Windows.Forms.Timer(Me.components)
        Me.GrpVideo.SuspendLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(608, 540)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(147, 113)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'tmrTimeout
        '
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(112, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(815, 67)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Use DVD unlocker to open media cases."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GrpVideo
        '
        Me.GrpVideo.BackColor = System.Drawing.Color.Transparent
        Me.GrpVideo.Controls.Add(Me.Player)
        Me.GrpVideo.Location = New System.Drawing.Point(236, 124)
        Me.GrpVideo.Name = "GrpVideo"
        Me.GrpVideo.Size = New System.Drawing.Size(513, 388)
        Me.GrpVideo.TabIndex = 7
        Me.GrpVideo.TabStop = False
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
        '
        'tmrUpdate
        '
        '
        'tmrVideoRepeat
        '
        Me.tmrVideoRepeat.Enabled = True
        '
        'frmCaseOpener
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrpVideo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCaseOpener"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PrintReceipt"
        Me.GrpVideo.ResumeLayout(False)
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnExit As Button
    Friend WithEvents tmrTimeout As Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents GrpVideo As GroupBox
    Friend WithEvents Player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents tmrUpdate As Timer
    Friend WithEvents tmrVideoRepeat As Timer
End Class
