<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanguage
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
        Me.btnExit = New System.Windows.Forms.Button
        Me.LangButton16 = New GalviRio.LangButton
        Me.LangButton2 = New GalviRio.LangButton
        Me.LangButton14 = New GalviRio.LangButton
        Me.LangButton8 = New GalviRio.LangButton
        Me.LangButton11 = New GalviRio.LangButton
        Me.LangButton7 = New GalviRio.LangButton
        Me.LangButton12 = New GalviRio.LangButton
        Me.LangButton6 = New GalviRio.LangButton
        Me.LangButton5 = New GalviRio.LangButton
        Me.LangButton10 = New GalviRio.LangButton
        Me.LangButton4 = New GalviRio.LangButton
        Me.LangButton9 = New GalviRio.LangButton
        Me.LangButton3 = New GalviRio.LangButton
        Me.LangButton1 = New GalviRio.LangButton
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(830, 630)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(158, 113)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Back"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'LangButton16
        '
        Me.LangButton16.Location = New System.Drawing.Point(290, 480)
        Me.LangButton16.Name = "LangButton16"
        Me.LangButton16.Size = New System.Drawing.Size(205, 120)
        Me.LangButton16.TabIndex = 3
        Me.LangButton16.TextBig = "Pусский"
        Me.LangButton16.TextSmall = "Russian"
        '
        'LangButton2
        '
        Me.LangButton2.Location = New System.Drawing.Point(290, 220)
        Me.LangButton2.Name = "LangButton2"
        Me.LangButton2.Size = New System.Drawing.Size(205, 120)
        Me.LangButton2.TabIndex = 3
        Me.LangButton2.TextBig = "中國傳"
        Me.LangButton2.TextSmall = "Chinese-Traditional"
        '
        'LangButton14
        '
        Me.LangButton14.Location = New System.Drawing.Point(55, 480)
        Me.LangButton14.Name = "LangButton14"
        Me.LangButton14.Size = New System.Drawing.Size(205, 120)
        Me.LangButton14.TabIndex = 3
        Me.LangButton14.TextBig = "Português"
        Me.LangButton14.TextSmall = "Portugese"
        '
        'LangButton8
        '
        Me.LangButton8.Location = New System.Drawing.Point(55, 350)
        Me.LangButton8.Name = "LangButton8"
        Me.LangButton8.Size = New System.Drawing.Size(205, 120)
        Me.LangButton8.TabIndex = 3
        Me.LangButton8.TextBig = "Ελληνικά"
        Me.LangButton8.TextSmall = "Greek"
        '
        'LangButton11
        '
        Me.LangButton11.Location = New System.Drawing.Point(765, 90)
        Me.LangButton11.Name = "LangButton11"
        Me.LangButton11.Size = New System.Drawing.Size(205, 120)
        Me.LangButton11.TabIndex = 3
        Me.LangButton11.TextBig = "العربية"
        Me.LangButton11.TextSmall = "Arabic"
        '
        'LangButton7
        '
        Me.LangButton7.Location = New System.Drawing.Point(55, 220)
        Me.LangButton7.Name = "LangButton7"
        Me.LangButton7.Size = New System.Drawing.Size(205, 120)
        Me.LangButton7.TabIndex = 3
        Me.LangButton7.TextBig = "中国传"
        Me.LangButton7.TextSmall = "Chinese-Simplified"
        '
        'LangButton12
        '
        Me.LangButton12.Location = New System.Drawing.Point(765, 350)
        Me.LangButton12.Name = "LangButton12"
        Me.LangButton12.Size = New System.Drawing.Size(205, 120)
        Me.LangButton12.TabIndex = 3
        Me.LangButton12.TextBig = "한국어"
        Me.LangButton12.TextSmall = "Korean"
        '
        'LangButton6
        '
        Me.LangButton6.Location = New System.Drawing.Point(765, 220)
        Me.LangButton6.Name = "LangButton6"
        Me.LangButton6.Size = New System.Drawing.Size(205, 120)
        Me.LangButton6.TabIndex = 3
        Me.LangButton6.TextBig = "Deutsch"
        Me.LangButton6.TextSmall = "German"
        '
        'LangButton5
        '
        Me.LangButton5.Location = New System.Drawing.Point(525, 90)
        Me.LangButton5.Name = "LangButton5"
        Me.LangButton5.Size = New System.Drawing.Size(205, 120)
        Me.LangButton5.TabIndex = 3
        Me.LangButton5.TextBig = "Français"
        Me.LangButton5.TextSmall = "French"
        '
        'LangButton10
        '
        Me.LangButton10.Location = New System.Drawing.Point(525, 350)
        Me.LangButton10.Name = "LangButton10"
        Me.LangButton10.Size = New System.Drawing.Size(205, 120)
        Me.LangButton10.TabIndex = 3
        Me.LangButton10.TextBig = "日本語"
        Me.LangButton10.TextSmall = "Japanese"
        '
        'LangButton4
        '
        Me.LangButton4.Location = New System.Drawing.Point(526, 220)
        Me.LangButton4.Name = "LangButton4"
        Me.LangButton4.Size = New System.Drawing.Size(205, 120)
        Me.LangButton4.TabIndex = 3
        Me.LangButton4.TextBig = "Nederlands"
        Me.LangButton4.TextSmall = "Dutch"
        '
        'LangButton9
        '
        Me.LangButton9.Location = New System.Drawing.Point(290, 350)
        Me.LangButton9.Name = "LangButton9"
        Me.LangButton9.Size = New System.Drawing.Size(205, 120)
        Me.LangButton9.TabIndex = 3
        Me.LangButton9.TextBig = "Italiano"
        Me.LangButton9.TextSmall = "Italian"
        '
        'LangButton3
        '
        Me.LangButton3.Location = New System.Drawing.Point(289, 90)
        Me.LangButton3.Name = "LangButton3"
        Me.LangButton3.Size = New System.Drawing.Size(205, 120)
        Me.LangButton3.TabIndex = 3
        Me.LangButton3.TextBig = "Español"
        Me.LangButton3.TextSmall = "Spanish"
        '
        'LangButton1
        '
        Me.LangButton1.Location = New System.Drawing.Point(53, 90)
        Me.LangButton1.Name = "LangButton1"
        Me.LangButton1.Size = New System.Drawing.Size(205, 120)
        Me.LangButton1.TabIndex = 3
        Me.LangButton1.TextBig = "English"
        Me.LangButton1.TextSmall = "English"
        '
        'frmLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.LangButton16)
        Me.Controls.Add(Me.LangButton2)
        Me.Controls.Add(Me.LangButton14)
        Me.Controls.Add(Me.LangButton8)
        Me.Controls.Add(Me.LangButton11)
        Me.Controls.Add(Me.LangButton7)
        Me.Controls.Add(Me.LangButton12)
        Me.Controls.Add(Me.LangButton6)
        Me.Controls.Add(Me.LangButton5)
        Me.Controls.Add(Me.LangButton10)
        Me.Controls.Add(Me.LangButton4)
        Me.Controls.Add(Me.LangButton9)
        Me.Controls.Add(Me.LangButton3)
        Me.Controls.Add(Me.LangButton1)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmLanguage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents LangButton1 As GalviRio.LangButton
    Friend WithEvents LangButton2 As GalviRio.LangButton
    Friend WithEvents LangButton3 As GalviRio.LangButton
    Friend WithEvents LangButton4 As GalviRio.LangButton
    Friend WithEvents LangButton5 As GalviRio.LangButton
    Friend WithEvents LangButton6 As GalviRio.LangButton
    Friend WithEvents LangButton7 As GalviRio.LangButton
    Friend WithEvents LangButton8 As GalviRio.LangButton
    Friend WithEvents LangButton9 As GalviRio.LangButton
    Friend WithEvents LangButton10 As GalviRio.LangButton
    Friend WithEvents LangButton12 As GalviRio.LangButton
    Friend WithEvents LangButton14 As GalviRio.LangButton
    Friend WithEvents LangButton16 As GalviRio.LangButton
    Friend WithEvents LangButton11 As GalviRio.LangButton
End Class
