<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyPad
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
        Me.PinSmall1 = New GalviRio.PinSmall()
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'PinSmall1
        '
        Me.PinSmall1.BackColor = System.Drawing.Color.White
        Me.PinSmall1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PinSmall1.Location = New System.Drawing.Point(0, 0)
        Me.PinSmall1.Name = "PinSmall1"
        Me.PinSmall1.Size = New System.Drawing.Size(316, 490)
        Me.PinSmall1.TabIndex = 0
        '
        'tmrTimeout
        '
        Me.tmrTimeout.Interval = 1000
        '
        'frmKeyPad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 490)
        Me.Controls.Add(Me.PinSmall1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeyPad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Your Password"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PinSmall1 As GalviRio.PinSmall
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
End Class
