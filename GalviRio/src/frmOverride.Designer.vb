<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverride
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
        Me.lblDecline = New System.Windows.Forms.Label()
        Me.lblPatronID = New System.Windows.Forms.Label()
        Me.lbExit = New GalviRio.LangButton()
        Me.lbOverride = New GalviRio.LangButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPatronName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblItemID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblDecline
        '
        Me.lblDecline.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDecline.Location = New System.Drawing.Point(35, 15)
        Me.lblDecline.Name = "lblDecline"
        Me.lblDecline.Size = New System.Drawing.Size(505, 70)
        Me.lblDecline.TabIndex = 3
        Me.lblDecline.Text = "This action will authorize the transaction that was declined by the library datab" & _
            "ase system.  To continue make sure the item is correctly positioned in the tray." & _
            ""
        '
        'lblPatronID
        '
        Me.lblPatronID.AutoSize = True
        Me.lblPatronID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatronID.Location = New System.Drawing.Point(100, 100)
        Me.lblPatronID.Name = "lblPatronID"
        Me.lblPatronID.Size = New System.Drawing.Size(57, 13)
        Me.lblPatronID.TabIndex = 4
        Me.lblPatronID.Text = "PatronID"
        '
        'lbExit
        '
        Me.lbExit.Location = New System.Drawing.Point(325, 175)
        Me.lbExit.Name = "lbExit"
        Me.lbExit.Size = New System.Drawing.Size(225, 115)
        Me.lbExit.TabIndex = 2
        Me.lbExit.TextBig = "Exit"
        Me.lbExit.TextSmall = ""
        '
        'lbOverride
        '
        Me.lbOverride.Location = New System.Drawing.Point(30, 175)
        Me.lbOverride.Name = "lbOverride"
        Me.lbOverride.Size = New System.Drawing.Size(225, 115)
        Me.lbOverride.TabIndex = 2
        Me.lbOverride.TextBig = "Override"
        Me.lbOverride.TextSmall = "Item in tray, Password Req'd"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Patron ID:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(230, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Name:"
        '
        'lblPatronName
        '
        Me.lblPatronName.AutoSize = True
        Me.lblPatronName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatronName.Location = New System.Drawing.Point(270, 100)
        Me.lblPatronName.Name = "lblPatronName"
        Me.lblPatronName.Size = New System.Drawing.Size(57, 13)
        Me.lblPatronName.TabIndex = 4
        Me.lblPatronName.Text = "PatronID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Item ID:"
        '
        'lblItemID
        '
        Me.lblItemID.AutoSize = True
        Me.lblItemID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemID.Location = New System.Drawing.Point(100, 120)
        Me.lblItemID.Name = "lblItemID"
        Me.lblItemID.Size = New System.Drawing.Size(44, 13)
        Me.lblItemID.TabIndex = 4
        Me.lblItemID.Text = "ItemID"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(230, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Title:"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(270, 120)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(32, 13)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Title"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Message:"
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(100, 140)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(57, 13)
        Me.lblMessage.TabIndex = 4
        Me.lblMessage.Text = "Message"
        '
        'frmOverride
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(585, 305)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblPatronName)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblItemID)
        Me.Controls.Add(Me.lblPatronID)
        Me.Controls.Add(Me.lblDecline)
        Me.Controls.Add(Me.lbExit)
        Me.Controls.Add(Me.lbOverride)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOverride"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Override"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbOverride As LangButton
    Friend WithEvents lbExit As LangButton
    Friend WithEvents lblDecline As Label
    Friend WithEvents lblPatronID As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblPatronName As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblItemID As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblTitle As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblMessage As Label
End Class
