<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckIn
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.grpCheckOut = New System.Windows.Forms.GroupBox()
        Me.dgvItems = New System.Windows.Forms.DataGridView()
        Me.clmItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tmrResponse = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBarcode = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRemoved = New System.Windows.Forms.Timer(Me.components)
        Me.UcLine1 = New GalviRio.BlueLine()
        Me.grpCheckOut.SuspendLayout()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(16, 60)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(635, 38)
        Me.lblInfo.TabIndex = 1
        Me.lblInfo.Text = "Please scan items being checked in."
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.BackColor = System.Drawing.SystemColors.Control
        Me.btnSend.Location = New System.Drawing.Point(905, 25)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 7
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'btnDone
        '
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Location = New System.Drawing.Point(872, 636)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(114, 104)
        Me.btnDone.TabIndex = 8
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'lblPrompt
        '
        Me.lblPrompt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.ForeColor = System.Drawing.Color.White
        Me.lblPrompt.Location = New System.Drawing.Point(11, 17)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(640, 32)
        Me.lblPrompt.TabIndex = 1
        Me.lblPrompt.Text = "Check-In Items"
        '
        'grpCheckOut
        '
        Me.grpCheckOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCheckOut.Controls.Add(Me.dgvItems)
        Me.grpCheckOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCheckOut.ForeColor = System.Drawing.Color.White
        Me.grpCheckOut.Location = New System.Drawing.Point(8, 104)
        Me.grpCheckOut.Name = "grpCheckOut"
        Me.grpCheckOut.Size = New System.Drawing.Size(992, 472)
        Me.grpCheckOut.TabIndex = 2
        Me.grpCheckOut.TabStop = False
        Me.grpCheckOut.Text = "Items Checked In"
        '
        'dgvItems
        '
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToDeleteRows = False
        Me.dgvItems.AllowUserToResizeColumns = False
        Me.dgvItems.AllowUserToResizeRows = False
        Me.dgvItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvItems.BackgroundColor = System.Drawing.Color.White
        Me.dgvItems.ColumnHeadersHeight = 26
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmItemID, Me.clmLocation, Me.clmTitle, Me.clmStatus, Me.clmMessage})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvItems.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvItems.Location = New System.Drawing.Point(3, 22)
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.ReadOnly = True
        Me.dgvItems.RowHeadersVisible = False
        Me.dgvItems.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.dgvItems.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgvItems.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        Me.dgvItems.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvItems.RowTemplate.Height = 24
        Me.dgvItems.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItems.Size = New System.Drawing.Size(986, 472)
        Me.dgvItems.TabIndex = 6
        '
        'clmItemID
        '
        Me.clmItemID.HeaderText = "Item ID"
        Me.clmItemID.Name = "clmItemID"
        Me.clmItemID.ReadOnly = True
        Me.clmItemID.Width = 155
        '
        'clmLocation
        '
        Me.clmLocation.HeaderText = "Location"
        Me.clmLocation.Name = "clmLocation"
        Me.clmLocation.ReadOnly = True
        Me.clmLocation.Width = 120
        '
        'clmTitle
        '
        Me.clmTitle.HeaderText = "Title"
        Me.clmTitle.Name = "clmTitle"
        Me.clmTitle.ReadOnly = True
        Me.clmTitle.Width = 280
        '
        'clmStatus
        '
        Me.clmStatus.HeaderText = "Status"
        Me.clmStatus.Name = "clmStatus"
        Me.clmStatus.ReadOnly = True
        Me.clmStatus.Width = 150
        '
        'clmMessage
        '
        Me.clmMessage.HeaderText = "Message"
        Me.clmMessage.Name = "clmMessage"
        Me.clmMessage.ReadOnly = True
        Me.clmMessage.Width = 500
        '
        'tmrResponse
        '
        Me.tmrResponse.Enabled = True
        '
        'tmrBarcode
        '
        Me.tmrBarcode.Enabled = True
        '
        'tmrRemoved
        '
        Me.tmrRemoved.Enabled = True
        Me.tmrRemoved.Interval = 250
        '
        'UcLine1
        '
        Me.UcLine1.ForeColor = System.Drawing.Color.White
        Me.UcLine1.Location = New System.Drawing.Point(16, 52)
        Me.UcLine1.Name = "UcLine1"
        Me.UcLine1.Size = New System.Drawing.Size(635, 8)
        Me.UcLine1.TabIndex = 4
        '
        'frmCheckIn
        '
        Me.AcceptButton = Me.btnSend
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpCheckOut)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.UcLine1)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.lblInfo)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckIn"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.grpCheckOut.ResumeLayout(False)
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInfo As Label
    Friend WithEvents UcLine1 As BlueLine
    Friend WithEvents btnSend As Button
    Friend WithEvents tmrResponse As Timer
    Friend WithEvents lblPrompt As Label
    Friend WithEvents grpCheckOut As GroupBox
    Friend WithEvents btnDone As Button
    Friend WithEvents tmrBarcode As Timer
    Friend WithEvents tmrRemoved As Timer
    Friend WithEvents dgvItems As DataGridView
    Friend WithEvents clmItemID As DataGridViewTextBoxColumn
    Friend WithEvents clmLocation As DataGridViewTextBoxColumn
    Friend WithEvents clmTitle As DataGridViewTextBoxColumn
    Friend WithEvents clmStatus As DataGridViewTextBoxColumn
    Friend WithEvents clmMessage As DataGridViewTextBoxColumn
End Class
