<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VolumeUpDn
   Inherits System.Windows.Forms.UserControl

   'UserControl overrides dispose to clean up the component list.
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VolumeUpDn))
      Me.Panel1 = New System.Windows.Forms.Panel()
      Me.PicSpkr = New System.Windows.Forms.PictureBox()
      Me.PicDn = New System.Windows.Forms.PictureBox()
      Me.PicUp = New System.Windows.Forms.PictureBox()
      Me.lblBig = New System.Windows.Forms.Label()
      Me.Panel1.SuspendLayout()
      CType(Me.PicSpkr, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PicDn, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PicUp, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'Panel1
      '
      Me.Panel1.BackColor = System.Drawing.Color.Transparent
      Me.Panel1.BackgroundImage = My.Resources.Resources.buttonblue
      Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
      Me.Panel1.Controls.Add(Me.PicSpkr)
      Me.Panel1.Controls.Add(Me.PicDn)
      Me.Panel1.Controls.Add(Me.PicUp)
      Me.Panel1.Controls.Add(Me.lblBig)
      Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.Panel1.Location = New System.Drawing.Point(0, 0)
      Me.Panel1.Name = "Panel1"
      Me.Panel1.Size = New System.Drawing.Size(218, 93)
      Me.Panel1.TabIndex = 0
      '
      'PicSpkr
      '
      Me.PicSpkr.Image = CType(resources.GetObject("PicSpkr.Image"), System.Drawing.Image)
      Me.PicSpkr.Location = New System.Drawing.Point(75, 5)
      Me.PicSpkr.Name = "PicSpkr"
      Me.PicSpkr.Size = New System.Drawing.Size(65, 60)
      Me.PicSpkr.TabIndex = 4
      Me.PicSpkr.TabStop = False
      '
      'PicDn
      '
      Me.PicDn.BackgroundImage = My.Resources.Resources.VolumeDn
      Me.PicDn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
      Me.PicDn.Location = New System.Drawing.Point(0, 5)
      Me.PicDn.Name = "PicDn"
      Me.PicDn.Size = New System.Drawing.Size(75, 85)
      Me.PicDn.TabIndex = 2
      Me.PicDn.TabStop = False
      '
      'PicUp
      '
      Me.PicUp.BackgroundImage = My.Resources.Resources.VolumeUp
      Me.PicUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
      Me.PicUp.Location = New System.Drawing.Point(140, 5)
      Me.PicUp.Name = "PicUp"
      Me.PicUp.Size = New System.Drawing.Size(75, 85)
      Me.PicUp.TabIndex = 2
      Me.PicUp.TabStop = False
      '
      'lblBig
      '
      Me.lblBig.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblBig.Location = New System.Drawing.Point(70, 60)
      Me.lblBig.Name = "lblBig"
      Me.lblBig.Size = New System.Drawing.Size(70, 25)
      Me.lblBig.TabIndex = 1
      Me.lblBig.Text = "50%"
      Me.lblBig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'VolumeUpDn
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.Controls.Add(Me.Panel1)
      Me.Name = "VolumeUpDn"
      Me.Size = New System.Drawing.Size(218, 93)
      Me.Panel1.ResumeLayout(False)
      CType(Me.PicSpkr, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PicDn, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PicUp, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents Panel1 As System.Windows.Forms.Panel
   Friend WithEvents lblBig As System.Windows.Forms.Label
   Friend WithEvents PicUp As System.Windows.Forms.PictureBox
   Friend WithEvents PicDn As System.Windows.Forms.PictureBox
   Friend WithEvents PicSpkr As System.Windows.Forms.PictureBox

End Class
