<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditConfirm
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
        Me.components = New System.ComponentModel.Container
        Me.btnCancelSwipe = New System.Windows.Forms.Button
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblTimer = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblAccount = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.btnSubmit = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.radAmountFive = New System.Windows.Forms.RadioButton
        Me.radAmountTen = New System.Windows.Forms.RadioButton
        Me.radAmountOther = New System.Windows.Forms.RadioButton
        Me.txtAmountOther = New System.Windows.Forms.TextBox
        Me.btnEdit = New System.Windows.Forms.Button
        Me.BlueLine1 = New BlueLine
        Me.SuspendLayout()
        '
        'btnCancelSwipe
        '
        Me.btnCancelSwipe.BackColor = System.Drawing.Color.Red
        Me.btnCancelSwipe.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelSwipe.Location = New System.Drawing.Point(562, 466)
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
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 44)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account"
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
        Me.lblTimer.Location = New System.Drawing.Point(704, 573)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(86, 20)
        Me.lblTimer.TabIndex = 8
        Me.lblTimer.Text = ":10"
        Me.lblTimer.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        'btnSubmit
        '
        Me.btnSubmit.BackColor = System.Drawing.Color.LimeGreen
        Me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.Location = New System.Drawing.Point(234, 466)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(228, 104)
        Me.btnSubmit.TabIndex = 0
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(230, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(197, 44)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Amount"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'radAmountFive
        '
        Me.radAmountFive.BackColor = System.Drawing.Color.Transparent
        Me.radAmountFive.Checked = True
        Me.radAmountFive.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAmountFive.Location = New System.Drawing.Point(446, 177)
        Me.radAmountFive.Name = "radAmountFive"
        Me.radAmountFive.Size = New System.Drawing.Size(177, 43)
        Me.radAmountFive.TabIndex = 17
        Me.radAmountFive.TabStop = True
        Me.radAmountFive.Text = "$ 5.00"
        Me.radAmountFive.UseVisualStyleBackColor = False
        '
        'radAmountTen
        '
        Me.radAmountTen.BackColor = System.Drawing.Color.Transparent
        Me.radAmountTen.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAmountTen.Location = New System.Drawing.Point(446, 239)
        Me.radAmountTen.Name = "radAmountTen"
        Me.radAmountTen.Size = New System.Drawing.Size(177, 43)
        Me.radAmountTen.TabIndex = 17
        Me.radAmountTen.Text = "$ 10.00"
        Me.radAmountTen.UseVisualStyleBackColor = False
        '
        'radAmountOther
        '
        Me.radAmountOther.BackColor = System.Drawing.Color.Transparent
        Me.radAmountOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAmountOther.Location = New System.Drawing.Point(446, 301)
        Me.radAmountOther.Name = "radAmountOther"
        Me.radAmountOther.Size = New System.Drawing.Size(138, 43)
        Me.radAmountOther.TabIndex = 17
        Me.radAmountOther.Text = "$ Other"
        Me.radAmountOther.UseVisualStyleBackColor = False
        '
        'txtAmountOther
        '
        Me.txtAmountOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountOther.Location = New System.Drawing.Point(579, 305)
        Me.txtAmountOther.Multiline = True
        Me.txtAmountOther.Name = "txtAmountOther"
        Me.txtAmountOther.Size = New System.Drawing.Size(128, 42)
        Me.txtAmountOther.TabIndex = 18
        Me.txtAmountOther.Text = "15.00"
        Me.txtAmountOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAmountOther.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Image = My.Resources.Resources.KeyPad
        Me.btnEdit.Location = New System.Drawing.Point(732, 294)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 70)
        Me.btnEdit.TabIndex = 19
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.btnEdit.Visible = False
        '
        'BlueLine1
        '
        Me.BlueLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BlueLine1.Location = New System.Drawing.Point(0, 139)
        Me.BlueLine1.Name = "BlueLine1"
        Me.BlueLine1.Size = New System.Drawing.Size(1024, 10)
        Me.BlueLine1.TabIndex = 15
        '
        'frmCreditConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.txtAmountOther)
        Me.Controls.Add(Me.radAmountOther)
        Me.Controls.Add(Me.radAmountTen)
        Me.Controls.Add(Me.radAmountFive)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.BlueLine1)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.btnCancelSwipe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCreditConfirm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PrintReceipt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelSwipe As System.Windows.Forms.Button
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BlueLine1 As GalviRio.BlueLine
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radAmountFive As System.Windows.Forms.RadioButton
    Friend WithEvents radAmountTen As System.Windows.Forms.RadioButton
    Friend WithEvents radAmountOther As System.Windows.Forms.RadioButton
    Friend WithEvents txtAmountOther As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
End Class
