<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTechNetepay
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
        Me.lbl_Error = New System.Windows.Forms.Label()
        Me.txt_Response = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.txt_Request = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.btnGetdevicesInfo = New System.Windows.Forms.Button()
        Me.btnParamDownload = New System.Windows.Forms.Button()
        Me.btnEMVSale = New System.Windows.Forms.Button()
        Me.btnPinpadReset = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Error
        '
        Me.lbl_Error.AutoSize = True
        Me.lbl_Error.ForeColor = System.Drawing.Color.Red
        Me.lbl_Error.Location = New System.Drawing.Point(12, 423)
        Me.lbl_Error.Name = "lbl_Error"
        Me.lbl_Error.Size = New System.Drawing.Size(35, 13)
        Me.lbl_Error.TabIndex = 1018
        Me.lbl_Error.Text = "Error?"
        '
        'txt_Response
        '
        Me.txt_Response.AcceptsReturn = True
        Me.txt_Response.Location = New System.Drawing.Point(9, 236)
        Me.txt_Response.Multiline = True
        Me.txt_Response.Name = "txt_Response"
        Me.txt_Response.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Response.Size = New System.Drawing.Size(308, 184)
        Me.txt_Response.TabIndex = 1014
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(6, 199)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(55, 13)
        Me.label3.TabIndex = 1015
        Me.label3.Text = "Response"
        '
        'txt_Request
        '
        Me.txt_Request.AcceptsReturn = True
        Me.txt_Request.Location = New System.Drawing.Point(9, 89)
        Me.txt_Request.Multiline = True
        Me.txt_Request.Name = "txt_Request"
        Me.txt_Request.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Request.Size = New System.Drawing.Size(308, 107)
        Me.txt_Request.TabIndex = 1013
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(9, 69)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(47, 13)
        Me.label2.TabIndex = 1016
        Me.label2.Text = "Request"
        '
        'btnGetdevicesInfo
        '
        Me.btnGetdevicesInfo.Location = New System.Drawing.Point(140, 199)
        Me.btnGetdevicesInfo.Name = "btnGetdevicesInfo"
        Me.btnGetdevicesInfo.Size = New System.Drawing.Size(134, 23)
        Me.btnGetdevicesInfo.TabIndex = 1019
        Me.btnGetdevicesInfo.Text = "GetdevicesInfo"
        Me.btnGetdevicesInfo.UseVisualStyleBackColor = True
        '
        'btnParamDownload
        '
        Me.btnParamDownload.Location = New System.Drawing.Point(199, 29)
        Me.btnParamDownload.Name = "btnParamDownload"
        Me.btnParamDownload.Size = New System.Drawing.Size(82, 53)
        Me.btnParamDownload.TabIndex = 1020
        Me.btnParamDownload.Text = "Parameter Download"
        Me.btnParamDownload.UseVisualStyleBackColor = True
        '
        'btnEMVSale
        '
        Me.btnEMVSale.Location = New System.Drawing.Point(12, 12)
        Me.btnEMVSale.Name = "btnEMVSale"
        Me.btnEMVSale.Size = New System.Drawing.Size(75, 49)
        Me.btnEMVSale.TabIndex = 1020
        Me.btnEMVSale.Text = "EMV Sale"
        Me.btnEMVSale.UseVisualStyleBackColor = True
        '
        'btnPinpadReset
        '
        Me.btnPinpadReset.Location = New System.Drawing.Point(118, 29)
        Me.btnPinpadReset.Name = "btnPinpadReset"
        Me.btnPinpadReset.Size = New System.Drawing.Size(75, 53)
        Me.btnPinpadReset.TabIndex = 1020
        Me.btnPinpadReset.Text = "Pinpad Reset"
        Me.btnPinpadReset.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(202, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1021
        Me.Label1.Text = "Status:"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(243, 13)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 13)
        Me.lblStatus.TabIndex = 1022
        Me.lblStatus.Text = "Ready"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(323, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 279)
        Me.GroupBox1.TabIndex = 1023
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Emulate Scenario"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 124)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(161, 28)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Amount not acknowledged"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(161, 28)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "OKAY - Contactless"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 56)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(161, 28)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "OKAY - Debit PIN"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(6, 90)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(161, 28)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "OKAY - Credit (Signature)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(6, 158)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(161, 28)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "FAIL - Incorrect PIN"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 192)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(161, 28)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "FAIL - Declined"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(6, 226)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(161, 28)
        Me.Button7.TabIndex = 1
        Me.Button7.Text = "FAIL - Cancelled (late)"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'frmTechNetepay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 445)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnPinpadReset)
        Me.Controls.Add(Me.btnEMVSale)
        Me.Controls.Add(Me.btnParamDownload)
        Me.Controls.Add(Me.btnGetdevicesInfo)
        Me.Controls.Add(Me.lbl_Error)
        Me.Controls.Add(Me.txt_Response)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.txt_Request)
        Me.Controls.Add(Me.label2)
        Me.Name = "frmTechNetepay"
        Me.ShowIcon = False
        Me.Text = "Technical NETePay"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lbl_Error As System.Windows.Forms.Label
    Private WithEvents txt_Response As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents txt_Request As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents btnGetdevicesInfo As System.Windows.Forms.Button
    Friend WithEvents btnParamDownload As System.Windows.Forms.Button
    Friend WithEvents btnEMVSale As System.Windows.Forms.Button
    Friend WithEvents btnPinpadReset As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
