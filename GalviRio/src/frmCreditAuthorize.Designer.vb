<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditAuthorize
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
        Me.btnExit = New System.Windows.Forms.Button()
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrStateMachine = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAmountOther = New System.Windows.Forms.TextBox()
        Me.lblAuthorizing = New System.Windows.Forms.Label()
        Me.ProgBar = New System.Windows.Forms.ProgressBar()
        Me.tmrProgress = New System.Windows.Forms.Timer(Me.components)
        Me.lblReasonText = New System.Windows.Forms.Label()
        Me.BlueLine1 = New GalviRio.BlueLine()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Red
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(402, 548)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(228, 104)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        Me.btnExit.Visible = False
        '
        'tmrTimeout
        '
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 44)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrStateMachine
        '
        Me.tmrStateMachine.Enabled = True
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
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(419, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 44)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAccount
        '
        Me.lblAccount.BackColor = System.Drawing.Color.White
        Me.lblAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(49, 67)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(285, 38)
        Me.lblAccount.TabIndex = 16
        Me.lblAccount.Text = "**** ****"
        Me.lblAccount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.White
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(466, 67)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(379, 38)
        Me.lblName.TabIndex = 16
        Me.lblName.Text = "****"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(197, 44)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Amount"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAmountOther
        '
        Me.txtAmountOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountOther.Location = New System.Drawing.Point(206, 117)
        Me.txtAmountOther.Multiline = True
        Me.txtAmountOther.Name = "txtAmountOther"
        Me.txtAmountOther.Size = New System.Drawing.Size(128, 42)
        Me.txtAmountOther.TabIndex = 18
        Me.txtAmountOther.Text = "15.00"
        Me.txtAmountOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAmountOther.Visible = False
        '
        'lblAuthorizing
        '
        Me.lblAuthorizing.BackColor = System.Drawing.Color.Transparent
        Me.lblAuthorizing.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuthorizing.Location = New System.Drawing.Point(206, 194)
        Me.lblAuthorizing.Name = "lblAuthorizing"
        Me.lblAuthorizing.Size = New System.Drawing.Size(609, 80)
        Me.lblAuthorizing.TabIndex = 2
        Me.lblAuthorizing.Text = "Authorizing"
        Me.lblAuthorizing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgBar
        '
        Me.ProgBar.Location = New System.Drawing.Point(206, 277)
        Me.ProgBar.Name = "ProgBar"
        Me.ProgBar.Size = New System.Drawing.Size(609, 30)
        Me.ProgBar.Step = 2
        Me.ProgBar.TabIndex = 19
        '
        'tmrProgress
        '
        Me.tmrProgress.Enabled = True
        '
        'lblReasonText
        '
        Me.lblReasonText.BackColor = System.Drawing.Color.Transparent
        Me.lblReasonText.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReasonText.Location = New System.Drawing.Point(206, 310)
        Me.lblReasonText.Name = "lblReasonText"
        Me.lblReasonText.Size = New System.Drawing.Size(609, 80)
        Me.lblReasonText.TabIndex = 2
        Me.lblReasonText.Text = "ReasonText"
        Me.lblReasonText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblReasonText.Visible = False
        '
        'BlueLine1
        '
        Me.BlueLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BlueLine1.Location = New System.Drawing.Point(0, 170)
        Me.BlueLine1.Name = "BlueLine1"
        Me.BlueLine1.Size = New System.Drawing.Size(1024, 10)
        Me.BlueLine1.TabIndex = 15
        '
        'frmCreditAuthorize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgBar)
        Me.Controls.Add(Me.txtAmountOther)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.BlueLine1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblReasonText)
        Me.Controls.Add(Me.lblAuthorizing)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCreditAuthorize"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PrintReceipt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrStateMachine As System.Windows.Forms.Timer
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BlueLine1 As GalviRio.BlueLine
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAmountOther As System.Windows.Forms.TextBox
    Friend WithEvents lblAuthorizing As System.Windows.Forms.Label
    Friend WithEvents ProgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrProgress As System.Windows.Forms.Timer
    Friend WithEvents lblReasonText As System.Windows.Forms.Label
End Class
