<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInnovative
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnPatronCard = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnStaffCard = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(41, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(137, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Lookup"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnPatronCard
        '
        Me.btnPatronCard.Location = New System.Drawing.Point(41, 100)
        Me.btnPatronCard.Name = "btnPatronCard"
        Me.btnPatronCard.Size = New System.Drawing.Size(164, 23)
        Me.btnPatronCard.TabIndex = 1
        Me.btnPatronCard.Text = "Patron Card"
        Me.btnPatronCard.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(50, 283)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "Status"
        '
        'btnStaffCard
        '
        Me.btnStaffCard.Location = New System.Drawing.Point(41, 129)
        Me.btnStaffCard.Name = "btnStaffCard"
        Me.btnStaffCard.Size = New System.Drawing.Size(164, 23)
        Me.btnStaffCard.TabIndex = 1
        Me.btnStaffCard.Text = "Staff Card"
        Me.btnStaffCard.UseVisualStyleBackColor = True
        '
        'frmInnovative
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 344)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnStaffCard)
        Me.Controls.Add(Me.btnPatronCard)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frmInnovative"
        Me.Text = "frmInnovative"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnPatronCard As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnStaffCard As System.Windows.Forms.Button
End Class
