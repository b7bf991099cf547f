<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintReceipt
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
        Me.btnYesPaper = New System.Windows.Forms.Button
        Me.btnNo = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.btnEmail = New System.Windows.Forms.Button()
        Me.btnPaperPlusEmail = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnYesPaper
        '
        Me.btnYesPaper.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnYesPaper.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYesPaper.Location = New System.Drawing.Point(179, 250)
        Me.btnYesPaper.Name = "btnYesPaper"
        Me.btnYesPaper.Size = New System.Drawing.Size(229, 113)
        Me.btnYesPaper.TabIndex = 0
        Me.btnYesPaper.Text = "Paper"
        Me.btnYesPaper.UseVisualStyleBackColor = False
        '
        'btnNo
        '
        Me.btnNo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNo.Location = New System.Drawing.Point(526, 250)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(319, 113)
        Me.btnNo.TabIndex = 0
        Me.btnNo.Text = "No Receipt"
        Me.btnNo.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1005, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Would You like a Receipt?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnEmail
        '
        Me.btnEmail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.Location = New System.Drawing.Point(179, 389)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(229, 113)
        Me.btnEmail.TabIndex = 0
        Me.btnEmail.Text = "E-Mail"
        Me.btnEmail.UseVisualStyleBackColor = False
        '
        'btnPaperPlusEmail
        '
        Me.btnPaperPlusEmail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnPaperPlusEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPaperPlusEmail.Location = New System.Drawing.Point(179, 530)
        Me.btnPaperPlusEmail.Name = "btnPaperPlusEmail"
        Me.btnPaperPlusEmail.Size = New System.Drawing.Size(229, 127)
        Me.btnPaperPlusEmail.TabIndex = 0
        Me.btnPaperPlusEmail.Text = "Paper && E-mail"
        Me.btnPaperPlusEmail.UseVisualStyleBackColor = False
        '
        'frmPrintReceipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnPaperPlusEmail)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnEmail)
        Me.Controls.Add(Me.btnYesPaper)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPrintReceipt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PrintReceipt"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnYesPaper As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents btnEmail As System.Windows.Forms.Button
    Friend WithEvents btnPaperPlusEmail As System.Windows.Forms.Button
End Class
