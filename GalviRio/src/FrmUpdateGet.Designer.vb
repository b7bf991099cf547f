<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpdateGet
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextReply = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTimeTilCheck = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.fname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fsize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.server_date = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NeedApply = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ReasonNeedsApply = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NeedDownLoad = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ReasonNeedsDownLoad = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.lblFileDownload = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLastMsg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(345, 15)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(295, 70)
        Me.txtLog.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(310, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Log"
        '
        'TextReply
        '
        Me.TextReply.Location = New System.Drawing.Point(345, 100)
        Me.TextReply.Multiline = True
        Me.TextReply.Name = "TextReply"
        Me.TextReply.Size = New System.Drawing.Size(295, 70)
        Me.TextReply.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(285, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "html Reply"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Time til next check:"
        '
        'lblTimeTilCheck
        '
        Me.lblTimeTilCheck.AutoSize = True
        Me.lblTimeTilCheck.Location = New System.Drawing.Point(40, 85)
        Me.lblTimeTilCheck.Name = "lblTimeTilCheck"
        Me.lblTimeTilCheck.Size = New System.Drawing.Size(13, 13)
        Me.lblTimeTilCheck.TabIndex = 3
        Me.lblTimeTilCheck.Text = "0"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.fname, Me.fsize, Me.server_date, Me.NeedApply, Me.ReasonNeedsApply, Me.NeedDownLoad, Me.ReasonNeedsDownLoad})
        Me.ListView1.Location = New System.Drawing.Point(10, 225)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(720, 155)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'fname
        '
        Me.fname.Text = "name"
        Me.fname.Width = 77
        '
        'fsize
        '
        Me.fsize.Text = "size"
        Me.fsize.Width = 76
        '
        'server_date
        '
        Me.server_date.Text = "server date"
        Me.server_date.Width = 103
        '
        'NeedApply
        '
        Me.NeedApply.Text = "NeedApply"
        Me.NeedApply.Width = 116
        '
        'ReasonNeedsApply
        '
        Me.ReasonNeedsApply.Text = "ReasonNeedsApply"
        Me.ReasonNeedsApply.Width = 124
        '
        'NeedDownLoad
        '
        Me.NeedDownLoad.Text = "Need Download"
        '
        'ReasonNeedsDownLoad
        '
        Me.ReasonNeedsDownLoad.Text = "ReasonNeedsDownLoad"
        Me.ReasonNeedsDownLoad.Width = 139
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "MyFolder = "
        '
        'lblFolder
        '
        Me.lblFolder.AutoSize = True
        Me.lblFolder.Location = New System.Drawing.Point(110, 110)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(50, 13)
        Me.lblFolder.TabIndex = 3
        Me.lblFolder.Text = "MyFolder"
        '
        'lblFileDownload
        '
        Me.lblFileDownload.AutoSize = True
        Me.lblFileDownload.Location = New System.Drawing.Point(140, 140)
        Me.lblFileDownload.Name = "lblFileDownload"
        Me.lblFileDownload.Size = New System.Drawing.Size(46, 13)
        Me.lblFileDownload.TabIndex = 3
        Me.lblFileDownload.Text = "filename"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(40, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "FileDownloading = "
        '
        'lblLastMsg
        '
        Me.lblLastMsg.AutoSize = True
        Me.lblLastMsg.Location = New System.Drawing.Point(40, 165)
        Me.lblLastMsg.Name = "lblLastMsg"
        Me.lblLastMsg.Size = New System.Drawing.Size(68, 13)
        Me.lblLastMsg.TabIndex = 3
        Me.lblLastMsg.Text = "last message"
        '
        'frmUpdateGet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(738, 456)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.lblTimeTilCheck)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblLastMsg)
        Me.Controls.Add(Me.lblFileDownload)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextReply)
        Me.Controls.Add(Me.txtLog)
        Me.Name = "frmUpdateGet"
        Me.Text = "frmUpdateGet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextReply As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTimeTilCheck As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents fname As System.Windows.Forms.ColumnHeader
    Friend WithEvents fsize As System.Windows.Forms.ColumnHeader
    Friend WithEvents server_date As System.Windows.Forms.ColumnHeader
    Friend WithEvents NeedApply As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents NeedDownLoad As System.Windows.Forms.ColumnHeader
    Friend WithEvents ReasonNeedsApply As System.Windows.Forms.ColumnHeader
    Friend WithEvents ReasonNeedsDownLoad As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblFileDownload As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLastMsg As System.Windows.Forms.Label
End Class
