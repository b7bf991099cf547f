<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayDonateCardAmount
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
        Me.btnThreeCent = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOneCent = New System.Windows.Forms.Button()
        Me.btnTwoCent = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnThreeCent
        '
        Me.btnThreeCent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnThreeCent.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThreeCent.Location = New System.Drawing.Point(255, 505)
        Me.btnThreeCent.Name = "btnThreeCent"
        Me.btnThreeCent.Size = New System.Drawing.Size(319, 110)
        Me.btnThreeCent.TabIndex = 0
        Me.btnThreeCent.Text = "0.03"
        Me.btnThreeCent.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 153)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1005, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "How much do you wish to donate?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tmrTimeout
        '
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(700, 585)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(229, 127)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOneCent
        '
        Me.btnOneCent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOneCent.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOneCent.Location = New System.Drawing.Point(255, 245)
        Me.btnOneCent.Name = "btnOneCent"
        Me.btnOneCent.Size = New System.Drawing.Size(319, 110)
        Me.btnOneCent.TabIndex = 0
        Me.btnOneCent.Text = "0.01"
        Me.btnOneCent.UseVisualStyleBackColor = False
        '
        'btnTwoCent
        '
        Me.btnTwoCent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTwoCent.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTwoCent.Location = New System.Drawing.Point(255, 375)
        Me.btnTwoCent.Name = "btnTwoCent"
        Me.btnTwoCent.Size = New System.Drawing.Size(319, 110)
        Me.btnTwoCent.TabIndex = 0
        Me.btnTwoCent.Text = "0.02"
        Me.btnTwoCent.UseVisualStyleBackColor = False
        '
        'frmPayDonateCardAmount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnTwoCent)
        Me.Controls.Add(Me.btnOneCent)
        Me.Controls.Add(Me.btnThreeCent)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPayDonateCardAmount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PrintReceipt"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnThreeCent As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOneCent As System.Windows.Forms.Button
    Friend WithEvents btnTwoCent As System.Windows.Forms.Button
End Class
