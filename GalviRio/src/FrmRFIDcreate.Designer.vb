<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFIDcreate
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
        Me.btnDone = New System.Windows.Forms.Button()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.tmrResponse = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBarcode = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRemoved = New System.Windows.Forms.Timer(Me.components)
        Me.btnSend = New System.Windows.Forms.Button()
        Me.lblScanBarcode = New System.Windows.Forms.Label()
        Me.txtIdentifier = New System.Windows.Forms.TextBox()
        Me.GrpStep1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lvItems = New System.Windows.Forms.ListView()
        Me.clmUID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.rfMem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chTitle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Pieces = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.grpDetail = New System.Windows.Forms.GroupBox()
        Me.lblFailed = New System.Windows.Forms.Label()
        Me.LabelStep2 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblOwner = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.lblCRC = New System.Windows.Forms.Label()
        Me.lblPrimaryID = New System.Windows.Forms.Label()
        Me.lblPartNo = New System.Windows.Forms.Label()
        Me.lblParts = New System.Windows.Forms.Label()
        Me.lblTypeOfUsage = New System.Windows.Forms.Label()
        Me.lblMemory = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.tmrBlinkLabel = New System.Windows.Forms.Timer(Me.components)
        Me.GrpProgramming = New System.Windows.Forms.GroupBox()
        Me.lblDone = New System.Windows.Forms.Label()
        Me.lblStep3 = New System.Windows.Forms.Label()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.UcLine1 = New GalviRio.BlueLine()
        Me.GrpStep1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpDetail.SuspendLayout()
        Me.GrpProgramming.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Location = New System.Drawing.Point(877, 644)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(98, 104)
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
        Me.lblPrompt.Location = New System.Drawing.Point(25, 35)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(255, 32)
        Me.lblPrompt.TabIndex = 1
        Me.lblPrompt.Text = "RFID Tag Creator"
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
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.BackColor = System.Drawing.SystemColors.Control
        Me.btnSend.Location = New System.Drawing.Point(780, 25)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 7
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'lblScanBarcode
        '
        Me.lblScanBarcode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScanBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScanBarcode.ForeColor = System.Drawing.Color.White
        Me.lblScanBarcode.Location = New System.Drawing.Point(125, 20)
        Me.lblScanBarcode.Name = "lblScanBarcode"
        Me.lblScanBarcode.Size = New System.Drawing.Size(365, 40)
        Me.lblScanBarcode.TabIndex = 1
        Me.lblScanBarcode.Text = "Step 1: Scan Barcode"
        '
        'txtIdentifier
        '
        Me.txtIdentifier.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentifier.Location = New System.Drawing.Point(20, 75)
        Me.txtIdentifier.Name = "txtIdentifier"
        Me.txtIdentifier.Size = New System.Drawing.Size(320, 32)
        Me.txtIdentifier.TabIndex = 12
        '
        'GrpStep1
        '
        Me.GrpStep1.Controls.Add(Me.txtIdentifier)
        Me.GrpStep1.Controls.Add(Me.Label2)
        Me.GrpStep1.Controls.Add(Me.lblScanBarcode)
        Me.GrpStep1.Controls.Add(Me.ShapeContainer2)
        Me.GrpStep1.Location = New System.Drawing.Point(25, 105)
        Me.GrpStep1.Name = "GrpStep1"
        Me.GrpStep1.Size = New System.Drawing.Size(595, 125)
        Me.GrpStep1.TabIndex = 13
        Me.GrpStep1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(360, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(225, 45)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "(16 Chars Max)"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(589, 106)
        Me.ShapeContainer2.TabIndex = 13
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape3.BorderWidth = 8
        Me.LineShape3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape3.Name = "LineShape1"
        Me.LineShape3.X1 = 72
        Me.LineShape3.X2 = 98
        Me.LineShape3.Y1 = 7
        Me.LineShape3.Y2 = 23
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape2.BorderWidth = 8
        Me.LineShape2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape2.Name = "LineShape1"
        Me.LineShape2.X1 = 73
        Me.LineShape2.X2 = 96
        Me.LineShape2.Y1 = 34
        Me.LineShape2.Y2 = 21
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape1.BorderWidth = 8
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 37
        Me.LineShape1.X2 = 90
        Me.LineShape1.Y1 = 21
        Me.LineShape1.Y2 = 21
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lvItems)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(43, 71)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(447, 225)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tags"
        '
        'lvItems
        '
        Me.lvItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmUID, Me.rfMem, Me.chTitle, Me.chStatus, Me.Pieces})
        Me.lvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItems.GridLines = True
        Me.lvItems.Location = New System.Drawing.Point(3, 16)
        Me.lvItems.Name = "lvItems"
        Me.lvItems.Scrollable = False
        Me.lvItems.Size = New System.Drawing.Size(441, 206)
        Me.lvItems.TabIndex = 1
        Me.lvItems.UseCompatibleStateImageBehavior = False
        Me.lvItems.View = System.Windows.Forms.View.Details
        '
        'clmUID
        '
        Me.clmUID.Text = "Serial Number"
        Me.clmUID.Width = 213
        '
        'rfMem
        '
        Me.rfMem.Text = "Identifier"
        Me.rfMem.Width = 250
        '
        'chTitle
        '
        Me.chTitle.Text = "Title"
        Me.chTitle.Width = 175
        '
        'chStatus
        '
        Me.chStatus.Text = "Status (AFI)"
        Me.chStatus.Width = 182
        '
        'Pieces
        '
        Me.Pieces.Text = "Pieces"
        Me.Pieces.Width = 109
        '
        'grpDetail
        '
        Me.grpDetail.Controls.Add(Me.lblFailed)
        Me.grpDetail.Controls.Add(Me.LabelStep2)
        Me.grpDetail.Controls.Add(Me.lblVersion)
        Me.grpDetail.Controls.Add(Me.lblOwner)
        Me.grpDetail.Controls.Add(Me.lblCountry)
        Me.grpDetail.Controls.Add(Me.lblCRC)
        Me.grpDetail.Controls.Add(Me.lblPrimaryID)
        Me.grpDetail.Controls.Add(Me.lblPartNo)
        Me.grpDetail.Controls.Add(Me.lblParts)
        Me.grpDetail.Controls.Add(Me.lblTypeOfUsage)
        Me.grpDetail.Controls.Add(Me.lblMemory)
        Me.grpDetail.Controls.Add(Me.Label5)
        Me.grpDetail.Controls.Add(Me.Label8)
        Me.grpDetail.Controls.Add(Me.Label7)
        Me.grpDetail.Controls.Add(Me.Label11)
        Me.grpDetail.Controls.Add(Me.Label10)
        Me.grpDetail.Controls.Add(Me.Label9)
        Me.grpDetail.Controls.Add(Me.Label6)
        Me.grpDetail.Controls.Add(Me.Label12)
        Me.grpDetail.Controls.Add(Me.Label13)
        Me.grpDetail.Controls.Add(Me.ShapeContainer1)
        Me.grpDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDetail.ForeColor = System.Drawing.Color.White
        Me.grpDetail.Location = New System.Drawing.Point(25, 245)
        Me.grpDetail.Name = "grpDetail"
        Me.grpDetail.Size = New System.Drawing.Size(950, 275)
        Me.grpDetail.TabIndex = 16
        Me.grpDetail.TabStop = False
        Me.grpDetail.Text = "Data to be written to RFID Tag"
        Me.grpDetail.Visible = False
        '
        'lblFailed
        '
        Me.lblFailed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFailed.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFailed.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblFailed.Location = New System.Drawing.Point(668, 37)
        Me.lblFailed.Name = "lblFailed"
        Me.lblFailed.Size = New System.Drawing.Size(272, 45)
        Me.lblFailed.TabIndex = 1
        Me.lblFailed.Text = "(No Device Found)"
        Me.lblFailed.Visible = False
        '
        'LabelStep2
        '
        Me.LabelStep2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelStep2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStep2.ForeColor = System.Drawing.Color.White
        Me.LabelStep2.Location = New System.Drawing.Point(123, 37)
        Me.LabelStep2.Name = "LabelStep2"
        Me.LabelStep2.Size = New System.Drawing.Size(542, 40)
        Me.LabelStep2.TabIndex = 1
        Me.LabelStep2.Text = "Step 2: Searching for RFID tags in field"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Yellow
        Me.lblVersion.Location = New System.Drawing.Point(148, 117)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(78, 18)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.Text = "Version"
        '
        'lblOwner
        '
        Me.lblOwner.AutoSize = True
        Me.lblOwner.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOwner.ForeColor = System.Drawing.Color.Yellow
        Me.lblOwner.Location = New System.Drawing.Point(398, 142)
        Me.lblOwner.Name = "lblOwner"
        Me.lblOwner.Size = New System.Drawing.Size(58, 18)
        Me.lblOwner.TabIndex = 0
        Me.lblOwner.Text = "Owner"
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.ForeColor = System.Drawing.Color.Yellow
        Me.lblCountry.Location = New System.Drawing.Point(398, 117)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(78, 18)
        Me.lblCountry.TabIndex = 0
        Me.lblCountry.Text = "Country"
        '
        'lblCRC
        '
        Me.lblCRC.AutoSize = True
        Me.lblCRC.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCRC.ForeColor = System.Drawing.Color.Yellow
        Me.lblCRC.Location = New System.Drawing.Point(398, 167)
        Me.lblCRC.Name = "lblCRC"
        Me.lblCRC.Size = New System.Drawing.Size(38, 18)
        Me.lblCRC.TabIndex = 0
        Me.lblCRC.Text = "CRC"
        '
        'lblPrimaryID
        '
        Me.lblPrimaryID.AutoSize = True
        Me.lblPrimaryID.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrimaryID.ForeColor = System.Drawing.Color.Yellow
        Me.lblPrimaryID.Location = New System.Drawing.Point(148, 92)
        Me.lblPrimaryID.Name = "lblPrimaryID"
        Me.lblPrimaryID.Size = New System.Drawing.Size(108, 18)
        Me.lblPrimaryID.TabIndex = 0
        Me.lblPrimaryID.Text = "Primary_id"
        '
        'lblPartNo
        '
        Me.lblPartNo.AutoSize = True
        Me.lblPartNo.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartNo.ForeColor = System.Drawing.Color.Yellow
        Me.lblPartNo.Location = New System.Drawing.Point(148, 192)
        Me.lblPartNo.Name = "lblPartNo"
        Me.lblPartNo.Size = New System.Drawing.Size(68, 18)
        Me.lblPartNo.TabIndex = 0
        Me.lblPartNo.Text = "PartNo"
        '
        'lblParts
        '
        Me.lblParts.AutoSize = True
        Me.lblParts.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParts.ForeColor = System.Drawing.Color.Yellow
        Me.lblParts.Location = New System.Drawing.Point(148, 167)
        Me.lblParts.Name = "lblParts"
        Me.lblParts.Size = New System.Drawing.Size(58, 18)
        Me.lblParts.TabIndex = 0
        Me.lblParts.Text = "Parts"
        '
        'lblTypeOfUsage
        '
        Me.lblTypeOfUsage.AutoSize = True
        Me.lblTypeOfUsage.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTypeOfUsage.ForeColor = System.Drawing.Color.Yellow
        Me.lblTypeOfUsage.Location = New System.Drawing.Point(148, 142)
        Me.lblTypeOfUsage.Name = "lblTypeOfUsage"
        Me.lblTypeOfUsage.Size = New System.Drawing.Size(58, 18)
        Me.lblTypeOfUsage.TabIndex = 0
        Me.lblTypeOfUsage.Text = "Usage"
        '
        'lblMemory
        '
        Me.lblMemory.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMemory.ForeColor = System.Drawing.Color.Yellow
        Me.lblMemory.Location = New System.Drawing.Point(148, 217)
        Me.lblMemory.Name = "lblMemory"
        Me.lblMemory.Size = New System.Drawing.Size(600, 45)
        Me.lblMemory.TabIndex = 0
        Me.lblMemory.Text = "Memory"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 18)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Version:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(23, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 18)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Primary item id:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(23, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 18)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Part number:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(278, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 18)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Owner library:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(278, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 18)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Country:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(278, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 18)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Checksum:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(23, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 18)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Parts in item:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(23, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 18)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Type Of Usage:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(23, 217)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 18)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Memory:"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 22)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape6, Me.LineShape5, Me.LineShape4})
        Me.ShapeContainer1.Size = New System.Drawing.Size(944, 250)
        Me.ShapeContainer1.TabIndex = 1
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape6
        '
        Me.LineShape6.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape6.BorderWidth = 8
        Me.LineShape6.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape6.Name = "LineShape1"
        Me.LineShape6.X1 = 34
        Me.LineShape6.X2 = 87
        Me.LineShape6.Y1 = 31
        Me.LineShape6.Y2 = 31
        '
        'LineShape5
        '
        Me.LineShape5.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape5.BorderWidth = 8
        Me.LineShape5.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape5.Name = "LineShape1"
        Me.LineShape5.X1 = 69
        Me.LineShape5.X2 = 95
        Me.LineShape5.Y1 = 17
        Me.LineShape5.Y2 = 33
        '
        'LineShape4
        '
        Me.LineShape4.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape4.BorderWidth = 8
        Me.LineShape4.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape4.Name = "LineShape1"
        Me.LineShape4.X1 = 70
        Me.LineShape4.X2 = 93
        Me.LineShape4.Y1 = 44
        Me.LineShape4.Y2 = 31
        '
        'tmrBlinkLabel
        '
        Me.tmrBlinkLabel.Interval = 250
        '
        'GrpProgramming
        '
        Me.GrpProgramming.Controls.Add(Me.lblDone)
        Me.GrpProgramming.Controls.Add(Me.GroupBox1)
        Me.GrpProgramming.Controls.Add(Me.lblStep3)
        Me.GrpProgramming.Controls.Add(Me.ShapeContainer3)
        Me.GrpProgramming.Location = New System.Drawing.Point(25, 530)
        Me.GrpProgramming.Name = "GrpProgramming"
        Me.GrpProgramming.Size = New System.Drawing.Size(645, 315)
        Me.GrpProgramming.TabIndex = 17
        Me.GrpProgramming.TabStop = False
        Me.GrpProgramming.Visible = False
        '
        'lblDone
        '
        Me.lblDone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDone.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblDone.Location = New System.Drawing.Point(503, 22)
        Me.lblDone.Name = "lblDone"
        Me.lblDone.Size = New System.Drawing.Size(127, 45)
        Me.lblDone.TabIndex = 1
        Me.lblDone.Text = "Done"
        Me.lblDone.Visible = False
        '
        'lblStep3
        '
        Me.lblStep3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStep3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep3.ForeColor = System.Drawing.Color.White
        Me.lblStep3.Location = New System.Drawing.Point(125, 20)
        Me.lblStep3.Name = "lblStep3"
        Me.lblStep3.Size = New System.Drawing.Size(370, 40)
        Me.lblStep3.TabIndex = 1
        Me.lblStep3.Text = "Step 3: Programming Tags"
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape7, Me.LineShape8, Me.LineShape9})
        Me.ShapeContainer3.Size = New System.Drawing.Size(639, 296)
        Me.ShapeContainer3.TabIndex = 13
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape7
        '
        Me.LineShape7.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape7.BorderWidth = 8
        Me.LineShape7.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape7.Name = "LineShape1"
        Me.LineShape7.X1 = 72
        Me.LineShape7.X2 = 98
        Me.LineShape7.Y1 = 7
        Me.LineShape7.Y2 = 23
        '
        'LineShape8
        '
        Me.LineShape8.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape8.BorderWidth = 8
        Me.LineShape8.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape8.Name = "LineShape1"
        Me.LineShape8.X1 = 73
        Me.LineShape8.X2 = 96
        Me.LineShape8.Y1 = 34
        Me.LineShape8.Y2 = 21
        '
        'LineShape9
        '
        Me.LineShape9.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LineShape9.BorderWidth = 8
        Me.LineShape9.Name = "LineShape1"
        Me.LineShape9.X1 = 37
        Me.LineShape9.X2 = 90
        Me.LineShape9.Y1 = 21
        Me.LineShape9.Y2 = 21
        '
        'UcLine1
        '
        Me.UcLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcLine1.ForeColor = System.Drawing.Color.White
        Me.UcLine1.Location = New System.Drawing.Point(30, 70)
        Me.UcLine1.Name = "UcLine1"
        Me.UcLine1.Size = New System.Drawing.Size(525, 10)
        Me.UcLine1.TabIndex = 4
        '
        'frmRFIDcreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrpProgramming)
        Me.Controls.Add(Me.grpDetail)
        Me.Controls.Add(Me.GrpStep1)
        Me.Controls.Add(Me.UcLine1)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.lblPrompt)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRFIDcreate"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GrpStep1.ResumeLayout(False)
        Me.GrpStep1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpDetail.ResumeLayout(False)
        Me.grpDetail.PerformLayout()
        Me.GrpProgramming.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcLine1 As GalviRio.BlueLine
    Friend WithEvents tmrResponse As System.Windows.Forms.Timer
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents tmrBarcode As System.Windows.Forms.Timer
    Friend WithEvents tmrRemoved As System.Windows.Forms.Timer
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents lblScanBarcode As System.Windows.Forms.Label
    Friend WithEvents txtIdentifier As System.Windows.Forms.TextBox
    Friend WithEvents GrpStep1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lvItems As System.Windows.Forms.ListView
    Friend WithEvents clmUID As System.Windows.Forms.ColumnHeader
    Friend WithEvents rfMem As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents Pieces As System.Windows.Forms.ColumnHeader
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents grpDetail As System.Windows.Forms.GroupBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblOwner As System.Windows.Forms.Label
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblCRC As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryID As System.Windows.Forms.Label
    Friend WithEvents lblPartNo As System.Windows.Forms.Label
    Friend WithEvents lblParts As System.Windows.Forms.Label
    Friend WithEvents lblTypeOfUsage As System.Windows.Forms.Label
    Friend WithEvents lblMemory As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabelStep2 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents tmrBlinkLabel As System.Windows.Forms.Timer
    Friend WithEvents lblFailed As System.Windows.Forms.Label
    Friend WithEvents GrpProgramming As System.Windows.Forms.GroupBox
    Friend WithEvents lblStep3 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape9 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lblDone As System.Windows.Forms.Label
End Class
