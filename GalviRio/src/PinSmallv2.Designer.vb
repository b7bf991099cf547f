<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PinSmallv2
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl_8 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl_9 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbl_4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl_5 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbl_6 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lbl_1 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lbl_2 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lbl_3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_7 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtEntry = New System.Windows.Forms.TextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lblEnter2 = New System.Windows.Forms.Label()
        Me.lblEnter = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.lbl_AZ = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.lbl_BkSpc = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.lblCancel2 = New System.Windows.Forms.Label()
        Me.lblCancel = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.lbl_0 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lbl_Decimal = New System.Windows.Forms.Label()
        Me.TmrButtonHighlight = New System.Windows.Forms.Timer(Me.components)
        Me.TmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel13, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel12, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel16, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel15, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel17, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel11, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel10, 2, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(375, 415)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lbl_8)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(96, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(87, 81)
        Me.Panel2.TabIndex = 1
        '
        'lbl_8
        '
        Me.lbl_8.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_8.ForeColor = System.Drawing.Color.White
        Me.lbl_8.Location = New System.Drawing.Point(0, 0)
        Me.lbl_8.Name = "lbl_8"
        Me.lbl_8.Size = New System.Drawing.Size(85, 79)
        Me.lbl_8.TabIndex = 4
        Me.lbl_8.Text = "8"
        Me.lbl_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lbl_9)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(189, 66)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(87, 81)
        Me.Panel3.TabIndex = 2
        '
        'lbl_9
        '
        Me.lbl_9.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_9.ForeColor = System.Drawing.Color.White
        Me.lbl_9.Location = New System.Drawing.Point(0, 0)
        Me.lbl_9.Name = "lbl_9"
        Me.lbl_9.Size = New System.Drawing.Size(85, 79)
        Me.lbl_9.TabIndex = 4
        Me.lbl_9.Text = "9"
        Me.lbl_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.lbl_4)
        Me.Panel4.Location = New System.Drawing.Point(3, 153)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(87, 81)
        Me.Panel4.TabIndex = 3
        '
        'lbl_4
        '
        Me.lbl_4.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4.ForeColor = System.Drawing.Color.White
        Me.lbl_4.Location = New System.Drawing.Point(0, 0)
        Me.lbl_4.Name = "lbl_4"
        Me.lbl_4.Size = New System.Drawing.Size(85, 79)
        Me.lbl_4.TabIndex = 4
        Me.lbl_4.Text = "4"
        Me.lbl_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lbl_5)
        Me.Panel5.Location = New System.Drawing.Point(96, 153)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(87, 81)
        Me.Panel5.TabIndex = 4
        '
        'lbl_5
        '
        Me.lbl_5.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_5.ForeColor = System.Drawing.Color.White
        Me.lbl_5.Location = New System.Drawing.Point(0, 0)
        Me.lbl_5.Name = "lbl_5"
        Me.lbl_5.Size = New System.Drawing.Size(85, 79)
        Me.lbl_5.TabIndex = 4
        Me.lbl_5.Text = "5"
        Me.lbl_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.lbl_6)
        Me.Panel6.Location = New System.Drawing.Point(189, 153)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(87, 81)
        Me.Panel6.TabIndex = 5
        '
        'lbl_6
        '
        Me.lbl_6.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_6.ForeColor = System.Drawing.Color.White
        Me.lbl_6.Location = New System.Drawing.Point(0, 0)
        Me.lbl_6.Name = "lbl_6"
        Me.lbl_6.Size = New System.Drawing.Size(85, 79)
        Me.lbl_6.TabIndex = 4
        Me.lbl_6.Text = "6"
        Me.lbl_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.lbl_1)
        Me.Panel7.Location = New System.Drawing.Point(3, 240)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(87, 81)
        Me.Panel7.TabIndex = 6
        '
        'lbl_1
        '
        Me.lbl_1.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_1.ForeColor = System.Drawing.Color.White
        Me.lbl_1.Location = New System.Drawing.Point(0, 0)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New System.Drawing.Size(85, 79)
        Me.lbl_1.TabIndex = 3
        Me.lbl_1.Text = "1"
        Me.lbl_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.lbl_2)
        Me.Panel8.Location = New System.Drawing.Point(96, 240)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(87, 81)
        Me.Panel8.TabIndex = 7
        '
        'lbl_2
        '
        Me.lbl_2.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2.ForeColor = System.Drawing.Color.White
        Me.lbl_2.Location = New System.Drawing.Point(0, 0)
        Me.lbl_2.Name = "lbl_2"
        Me.lbl_2.Size = New System.Drawing.Size(85, 79)
        Me.lbl_2.TabIndex = 4
        Me.lbl_2.Text = "2"
        Me.lbl_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.lbl_3)
        Me.Panel9.Location = New System.Drawing.Point(189, 240)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(87, 81)
        Me.Panel9.TabIndex = 8
        '
        'lbl_3
        '
        Me.lbl_3.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_3.ForeColor = System.Drawing.Color.White
        Me.lbl_3.Location = New System.Drawing.Point(0, 0)
        Me.lbl_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_3.Name = "lbl_3"
        Me.lbl_3.Size = New System.Drawing.Size(85, 79)
        Me.lbl_3.TabIndex = 4
        Me.lbl_3.Text = "3"
        Me.lbl_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lbl_7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(87, 81)
        Me.Panel1.TabIndex = 12
        '
        'lbl_7
        '
        Me.lbl_7.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_7.ForeColor = System.Drawing.Color.White
        Me.lbl_7.Location = New System.Drawing.Point(0, 0)
        Me.lbl_7.Name = "lbl_7"
        Me.lbl_7.Size = New System.Drawing.Size(85, 79)
        Me.lbl_7.TabIndex = 4
        Me.lbl_7.Text = "7"
        Me.lbl_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel13, 4)
        Me.Panel13.Controls.Add(Me.txtEntry)
        Me.Panel13.Location = New System.Drawing.Point(3, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(367, 57)
        Me.Panel13.TabIndex = 13
        '
        'txtEntry
        '
        Me.txtEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntry.Location = New System.Drawing.Point(15, 15)
        Me.txtEntry.Name = "txtEntry"
        Me.txtEntry.Size = New System.Drawing.Size(335, 27)
        Me.txtEntry.TabIndex = 0
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.lblEnter2)
        Me.Panel12.Controls.Add(Me.lblEnter)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(282, 327)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(90, 81)
        Me.Panel12.TabIndex = 11
        '
        'lblEnter2
        '
        Me.lblEnter2.BackColor = System.Drawing.Color.Black
        Me.lblEnter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnter2.ForeColor = System.Drawing.Color.White
        Me.lblEnter2.Location = New System.Drawing.Point(11, 54)
        Me.lblEnter2.Name = "lblEnter2"
        Me.lblEnter2.Size = New System.Drawing.Size(67, 23)
        Me.lblEnter2.TabIndex = 6
        Me.lblEnter2.Text = "Enter"
        Me.lblEnter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnter
        '
        Me.lblEnter.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lblEnter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEnter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnter.ForeColor = System.Drawing.Color.White
        Me.lblEnter.Image = Global.GalviRio.My.Resources.Resources.Enter
        Me.lblEnter.Location = New System.Drawing.Point(0, 0)
        Me.lblEnter.Name = "lblEnter"
        Me.lblEnter.Size = New System.Drawing.Size(88, 79)
        Me.lblEnter.TabIndex = 6
        Me.lblEnter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.lbl_AZ)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(282, 240)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(90, 81)
        Me.Panel16.TabIndex = 5
        '
        'lbl_AZ
        '
        Me.lbl_AZ.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_AZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_AZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AZ.ForeColor = System.Drawing.Color.White
        Me.lbl_AZ.Location = New System.Drawing.Point(0, 0)
        Me.lbl_AZ.Name = "lbl_AZ"
        Me.lbl_AZ.Size = New System.Drawing.Size(88, 79)
        Me.lbl_AZ.TabIndex = 4
        Me.lbl_AZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.lbl_BkSpc)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(282, 153)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(90, 81)
        Me.Panel15.TabIndex = 2
        '
        'lbl_BkSpc
        '
        Me.lbl_BkSpc.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_BkSpc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_BkSpc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_BkSpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BkSpc.ForeColor = System.Drawing.Color.White
        Me.lbl_BkSpc.Location = New System.Drawing.Point(0, 0)
        Me.lbl_BkSpc.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_BkSpc.Name = "lbl_BkSpc"
        Me.lbl_BkSpc.Size = New System.Drawing.Size(88, 79)
        Me.lbl_BkSpc.TabIndex = 5
        Me.lbl_BkSpc.Text = "BkSpc" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<----"
        Me.lbl_BkSpc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.lblCancel2)
        Me.Panel17.Controls.Add(Me.lblCancel)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(282, 66)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(90, 81)
        Me.Panel17.TabIndex = 2
        '
        'lblCancel2
        '
        Me.lblCancel2.BackColor = System.Drawing.Color.Black
        Me.lblCancel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancel2.ForeColor = System.Drawing.Color.White
        Me.lblCancel2.Location = New System.Drawing.Point(5, 55)
        Me.lblCancel2.Name = "lblCancel2"
        Me.lblCancel2.Size = New System.Drawing.Size(77, 23)
        Me.lblCancel2.TabIndex = 7
        Me.lblCancel2.Text = "Cancel"
        Me.lblCancel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCancel
        '
        Me.lblCancel.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lblCancel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancel.ForeColor = System.Drawing.Color.White
        Me.lblCancel.Image = Global.GalviRio.My.Resources.Resources.Cancel
        Me.lblCancel.Location = New System.Drawing.Point(0, 0)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(88, 79)
        Me.lblCancel.TabIndex = 6
        Me.lblCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel11, 2)
        Me.Panel11.Controls.Add(Me.lbl_0)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 327)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(180, 81)
        Me.Panel11.TabIndex = 10
        '
        'lbl_0
        '
        Me.lbl_0.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_0.ForeColor = System.Drawing.Color.White
        Me.lbl_0.Location = New System.Drawing.Point(0, 0)
        Me.lbl_0.Name = "lbl_0"
        Me.lbl_0.Size = New System.Drawing.Size(178, 79)
        Me.lbl_0.TabIndex = 4
        Me.lbl_0.Text = "0"
        Me.lbl_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.lbl_Decimal)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(189, 327)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(87, 81)
        Me.Panel10.TabIndex = 14
        '
        'lbl_Decimal
        '
        Me.lbl_Decimal.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lbl_Decimal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Decimal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_Decimal.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Decimal.ForeColor = System.Drawing.Color.White
        Me.lbl_Decimal.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Decimal.Name = "lbl_Decimal"
        Me.lbl_Decimal.Size = New System.Drawing.Size(85, 79)
        Me.lbl_Decimal.TabIndex = 5
        Me.lbl_Decimal.Text = "."
        Me.lbl_Decimal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TmrButtonHighlight
        '
        '
        'TmrTimeout
        '
        Me.TmrTimeout.Enabled = True
        '
        'PinSmallv2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "PinSmallv2"
        Me.Size = New System.Drawing.Size(377, 417)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents lbl_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_8 As System.Windows.Forms.Label
    Friend WithEvents lbl_9 As System.Windows.Forms.Label
    Friend WithEvents lbl_4 As System.Windows.Forms.Label
    Friend WithEvents lbl_5 As System.Windows.Forms.Label
    Friend WithEvents lbl_6 As System.Windows.Forms.Label
    Friend WithEvents lbl_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_0 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_7 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents txtEntry As System.Windows.Forms.TextBox
    Friend WithEvents TmrButtonHighlight As System.Windows.Forms.Timer
    Friend WithEvents TmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents lblEnter2 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents lbl_AZ As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents lblEnter As System.Windows.Forms.Label
    Friend WithEvents lbl_BkSpc As System.Windows.Forms.Label
    Friend WithEvents lblCancel2 As System.Windows.Forms.Label
    Friend WithEvents lblCancel As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Decimal As System.Windows.Forms.Label
End Class
