Partial Class frmExceptionLog
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOkayContinue As System.Windows.Forms.Button
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExceptionLog))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.btnOkayContinue = New System.Windows.Forms.Button()
        Me.txtDetails = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkShowDetails2 = New System.Windows.Forms.CheckBox()
        Me.btnRestart = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(73, 160)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblDesc
        '
        Me.lblDesc.Location = New System.Drawing.Point(88, 32)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(416, 64)
        Me.lblDesc.TabIndex = 2
        Me.lblDesc.Text = "GalviRio Software has encountered a problem that may prevent the program from oper" & _
            "ating properly. We are sorry for the inconvenience. A log of this problem has be" & _
            "en recorded for diagnostic purposes."
        '
        'btnOkayContinue
        '
        Me.btnOkayContinue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOkayContinue.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOkayContinue.Location = New System.Drawing.Point(400, 112)
        Me.btnOkayContinue.Name = "btnOkayContinue"
        Me.btnOkayContinue.Size = New System.Drawing.Size(112, 80)
        Me.btnOkayContinue.TabIndex = 4
        Me.btnOkayContinue.Text = "OK" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Continue"
        '
        'txtDetails
        '
        Me.txtDetails.Location = New System.Drawing.Point(8, 224)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ReadOnly = True
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetails.Size = New System.Drawing.Size(504, 192)
        Me.txtDetails.TabIndex = 6
        Me.txtDetails.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(88, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(225, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "GalviRio Encountered a Problem"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(8, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(504, 1)
        Me.Label1.TabIndex = 9
        '
        'chkShowDetails2
        '
        Me.chkShowDetails2.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowDetails2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowDetails2.Location = New System.Drawing.Point(88, 104)
        Me.chkShowDetails2.Name = "chkShowDetails2"
        Me.chkShowDetails2.Padding = New System.Windows.Forms.Padding(10)
        Me.chkShowDetails2.Size = New System.Drawing.Size(160, 96)
        Me.chkShowDetails2.TabIndex = 12
        Me.chkShowDetails2.Text = "Show details"
        Me.chkShowDetails2.UseVisualStyleBackColor = False
        '
        'btnRestart
        '
        Me.btnRestart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRestart.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestart.Location = New System.Drawing.Point(256, 112)
        Me.btnRestart.Name = "btnRestart"
        Me.btnRestart.Size = New System.Drawing.Size(96, 80)
        Me.btnRestart.TabIndex = 4
        Me.btnRestart.Text = "Restart Program"
        '
        'frmExceptionLog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(520, 201)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkShowDetails2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDetails)
        Me.Controls.Add(Me.btnRestart)
        Me.Controls.Add(Me.btnOkayContinue)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmExceptionLog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GalviRio Program Error"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkShowDetails2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnRestart As System.Windows.Forms.Button
End Class
