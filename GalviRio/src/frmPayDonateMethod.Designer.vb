<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayDonateMethod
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
        Me.btnPayByCard = New System.Windows.Forms.Button()
        Me.btnPayWithCash = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnPayByCard
        '
        Me.btnPayByCard.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnPayByCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPayByCard.Location = New System.Drawing.Point(179, 250)
        Me.btnPayByCard.Name = "btnPayByCard"
        Me.btnPayByCard.Size = New System.Drawing.Size(229, 113)
        Me.btnPayByCard.TabIndex = 0
        Me.btnPayByCard.Text = "Card"
        Me.btnPayByCard.UseVisualStyleBackColor = False
        '
        'btnPayWithCash
        '
        Me.btnPayWithCash.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnPayWithCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPayWithCash.Location = New System.Drawing.Point(526, 250)
        Me.btnPayWithCash.Name = "btnPayWithCash"
        Me.btnPayWithCash.Size = New System.Drawing.Size(319, 113)
        Me.btnPayWithCash.TabIndex = 0
        Me.btnPayWithCash.Text = "Cash / Coin"
        Me.btnPayWithCash.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1005, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Please choose a payment method"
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
        'frmPayDonateMethod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPayWithCash)
        Me.Controls.Add(Me.btnPayByCard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPayDonateMethod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PrintReceipt"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPayByCard As Button
    Friend WithEvents btnPayWithCash As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents tmrTimeout As Timer
    Friend WithEvents btnCancel As Button
End Class
