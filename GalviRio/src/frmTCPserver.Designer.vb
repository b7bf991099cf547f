<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTCPserver
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.lvConn = New System.Windows.Forms.ListView()
        Me.Connections = New System.Windows.Forms.ColumnHeader()
        Me.Status = New System.Windows.Forms.ColumnHeader()
        Me.Received = New System.Windows.Forms.ColumnHeader()
        Me.Sent = New System.Windows.Forms.ColumnHeader()
        Me.mPatronRcvd = New System.Windows.Forms.ColumnHeader()
        Me.mPatronSent = New System.Windows.Forms.ColumnHeader()
        Me.btnMsgAll = New System.Windows.Forms.Button()
        Me.tmrGetNewClients = New System.Windows.Forms.Timer(Me.components)
        Me.tmrGetDisconnected = New System.Windows.Forms.Timer(Me.components)
        Me.tmrGetRequests = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrStartStop = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(12, 324)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(363, 97)
        Me.txtLog.TabIndex = 0
        '
        'lvConn
        '
        Me.lvConn.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Connections, Me.Status, Me.Received, Me.Sent, Me.mPatronRcvd, Me.mPatronSent})
        Me.lvConn.GridLines = True
        Me.lvConn.Location = New System.Drawing.Point(10, 30)
        Me.lvConn.MultiSelect = False
        Me.lvConn.Name = "lvConn"
        Me.lvConn.Size = New System.Drawing.Size(718, 242)
        Me.lvConn.TabIndex = 1
        Me.lvConn.UseCompatibleStateImageBehavior = False
        Me.lvConn.View = System.Windows.Forms.View.Details
        '
        'Connections
        '
        Me.Connections.Text = "Connections"
        Me.Connections.Width = 183
        '
        'Status
        '
        Me.Status.Text = "Status"
        Me.Status.Width = 46
        '
        'Received
        '
        Me.Received.Text = "Received"
        Me.Received.Width = 110
        '
        'Sent
        '
        Me.Sent.Text = "Sent"
        Me.Sent.Width = 144
        '
        'mPatronRcvd
        '
        Me.mPatronRcvd.Text = "PatronRcvd"
        Me.mPatronRcvd.Width = 103
        '
        'mPatronSent
        '
        Me.mPatronSent.Text = "PatronSent"
        Me.mPatronSent.Width = 109
        '
        'btnMsgAll
        '
        Me.btnMsgAll.Location = New System.Drawing.Point(12, 278)
        Me.btnMsgAll.Name = "btnMsgAll"
        Me.btnMsgAll.Size = New System.Drawing.Size(306, 23)
        Me.btnMsgAll.TabIndex = 2
        Me.btnMsgAll.Text = "Send test message to all connected clients"
        Me.btnMsgAll.UseVisualStyleBackColor = True
        '
        'tmrGetDisconnected
        '
        Me.tmrGetDisconnected.Interval = 5000
        '
        'tmrGetRequests
        '
        Me.tmrGetRequests.Interval = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Listening Port 8000"
        '
        'tmrStartStop
        '
        Me.tmrStartStop.Enabled = True
        Me.tmrStartStop.Interval = 5000
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 308)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Log:"
        '
        'frmTCPserver
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(761, 431)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnMsgAll)
        Me.Controls.Add(Me.lvConn)
        Me.Controls.Add(Me.txtLog)
        Me.Location = New System.Drawing.Point(1024, 500)
        Me.Name = "frmTCPserver"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TCP Server"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtLog As TextBox
    Friend WithEvents lvConn As ListView
    Friend WithEvents btnMsgAll As Button
    Friend WithEvents Connections As ColumnHeader
    Friend WithEvents tmrGetNewClients As Timer
    Friend WithEvents tmrGetDisconnected As Timer
    Friend WithEvents tmrGetRequests As Timer
    Friend WithEvents Received As ColumnHeader
    Friend WithEvents Label1 As Label
    Friend WithEvents Sent As ColumnHeader
    Friend WithEvents Status As ColumnHeader
    Friend WithEvents mPatronRcvd As ColumnHeader
    Friend WithEvents mPatronSent As ColumnHeader
    Friend WithEvents tmrStartStop As Timer
    Friend WithEvents Label2 As Label
End Class
