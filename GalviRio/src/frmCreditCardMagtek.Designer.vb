<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditCardMagtek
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
        Me.Usb = New UsbLibrary.UsbHidPort(Me.components)
        Me.lb_messages = New System.Windows.Forms.Label()
        Me.lb_message = New System.Windows.Forms.ListBox()
        Me.lb_recieved = New System.Windows.Forms.Label()
        Me.tmrShowData = New System.Windows.Forms.Timer(Me.components)
        Me.Usb2 = New UsbLibrary.UsbHidPort(Me.components)
        Me.lb_message2 = New System.Windows.Forms.ListBox()
        Me.lblInserted = New System.Windows.Forms.Label()
        Me.lblError = New System.Windows.Forms.Label()
        Me.txtRxData = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Usb
        '
        Me.Usb.ProductId = 2
        Me.Usb.VendorId = 2049
        '
        'lb_messages
        '
        Me.lb_messages.AutoSize = True
        Me.lb_messages.ForeColor = System.Drawing.Color.White
        Me.lb_messages.Location = New System.Drawing.Point(25, 23)
        Me.lb_messages.Name = "lb_messages"
        Me.lb_messages.Size = New System.Drawing.Size(80, 13)
        Me.lb_messages.TabIndex = 7
        Me.lb_messages.Text = "Usb Messages:"
        '
        'lb_message
        '
        Me.lb_message.FormattingEnabled = True
        Me.lb_message.Location = New System.Drawing.Point(21, 43)
        Me.lb_message.Name = "lb_message"
        Me.lb_message.Size = New System.Drawing.Size(212, 56)
        Me.lb_message.TabIndex = 6
        '
        'lb_recieved
        '
        Me.lb_recieved.AutoSize = True
        Me.lb_recieved.ForeColor = System.Drawing.Color.White
        Me.lb_recieved.Location = New System.Drawing.Point(28, 192)
        Me.lb_recieved.Name = "lb_recieved"
        Me.lb_recieved.Size = New System.Drawing.Size(82, 13)
        Me.lb_recieved.TabIndex = 4
        Me.lb_recieved.Text = "Recieved Data:"
        '
        'tmrShowData
        '
        Me.tmrShowData.Interval = 25
        '
        'Usb2
        '
        Me.Usb2.ProductId = 3
        Me.Usb2.VendorId = 2049
        '
        'lb_message2
        '
        Me.lb_message2.FormattingEnabled = True
        Me.lb_message2.Location = New System.Drawing.Point(20, 120)
        Me.lb_message2.Name = "lb_message2"
        Me.lb_message2.Size = New System.Drawing.Size(212, 56)
        Me.lb_message2.TabIndex = 6
        '
        'lblInserted
        '
        Me.lblInserted.AutoSize = True
        Me.lblInserted.ForeColor = System.Drawing.Color.White
        Me.lblInserted.Location = New System.Drawing.Point(281, 23)
        Me.lblInserted.Name = "lblInserted"
        Me.lblInserted.Size = New System.Drawing.Size(121, 13)
        Me.lblInserted.TabIndex = 10
        Me.lblInserted.Text = "Insert Status: [None yet]"
        '
        'lblError
        '
        Me.lblError.AutoSize = True
        Me.lblError.ForeColor = System.Drawing.Color.White
        Me.lblError.Location = New System.Drawing.Point(284, 48)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(66, 13)
        Me.lblError.TabIndex = 10
        Me.lblError.Text = "Errors: None"
        '
        'txtRxData
        '
        Me.txtRxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRxData.Location = New System.Drawing.Point(20, 216)
        Me.txtRxData.Multiline = True
        Me.txtRxData.Name = "txtRxData"
        Me.txtRxData.Size = New System.Drawing.Size(480, 114)
        Me.txtRxData.TabIndex = 11
        '
        'frmCreditCardMagtek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(523, 348)
        Me.Controls.Add(Me.txtRxData)
        Me.Controls.Add(Me.lb_recieved)
        Me.Controls.Add(Me.lb_messages)
        Me.Controls.Add(Me.lb_message)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lblInserted)
        Me.Controls.Add(Me.lb_message2)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "frmCreditCardMagtek"
        Me.Text = "frmMagtekCardReader"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lb_messages As System.Windows.Forms.Label
    Private WithEvents lb_message As System.Windows.Forms.ListBox
    Private WithEvents lb_recieved As System.Windows.Forms.Label
    Private WithEvents Usb As UsbLibrary.UsbHidPort
    Friend WithEvents tmrShowData As System.Windows.Forms.Timer
    Friend WithEvents Usb2 As UsbLibrary.UsbHidPort
    Private WithEvents lb_message2 As System.Windows.Forms.ListBox
    Friend WithEvents lblInserted As System.Windows.Forms.Label
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents txtRxData As System.Windows.Forms.TextBox
End Class
