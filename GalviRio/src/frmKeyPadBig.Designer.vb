<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyPadBig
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
        Me.PinSmallv21 = New GalviRio.PinSmallv2()
        Me.SuspendLayout()
        '
        'PinSmallv21
        '
        Me.PinSmallv21.BackColor = System.Drawing.Color.White
        Me.PinSmallv21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PinSmallv21.Location = New System.Drawing.Point(0, 0)
        Me.PinSmallv21.Name = "PinSmallv21"
        Me.PinSmallv21.Size = New System.Drawing.Size(380, 415)
        Me.PinSmallv21.TabIndex = 0
        '
        'frmKeyPadBig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 412)
        Me.Controls.Add(Me.PinSmallv21)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeyPadBig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Keypad"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PinSmallv21 As GalviRio.PinSmallv2
End Class
