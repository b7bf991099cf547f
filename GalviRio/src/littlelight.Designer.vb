<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class littlelight
   Inherits System.Windows.Forms.UserControl

   'UserControl overrides dispose to clean up the component list.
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
      Me.light = New System.Windows.Forms.Button()
      Me.SuspendLayout()
      '
      'light
      '
      Me.light.BackColor = System.Drawing.Color.DarkGray
      Me.light.Enabled = False
      Me.light.FlatStyle = System.Windows.Forms.FlatStyle.Popup
      Me.light.Location = New System.Drawing.Point(0, 0)
      Me.light.Name = "light"
      Me.light.Padding = New System.Windows.Forms.Padding(1)
      Me.light.Size = New System.Drawing.Size(43, 36)
      Me.light.TabIndex = 0
      Me.light.UseVisualStyleBackColor = False
      '
      'littlelight
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.Controls.Add(Me.light)
      Me.Name = "littlelight"
      Me.Size = New System.Drawing.Size(26, 21)
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents light As System.Windows.Forms.Button

End Class
