<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPIN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPIN))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_9 = New GalviRio.TouchButton()
        Me.tb_8 = New GalviRio.TouchButton()
        Me.tb_7 = New GalviRio.TouchButton()
        Me.tb_0 = New GalviRio.TouchButton()
        Me.tb_backspace = New GalviRio.TouchButton()
        Me.tb_equal = New GalviRio.TouchButton()
        Me.tb_dash = New GalviRio.TouchButton()
        Me.tb_2 = New GalviRio.TouchButton()
        Me.tb_1 = New GalviRio.TouchButton()
        Me.tb_tilde = New GalviRio.TouchButton()
        Me.tb_3 = New GalviRio.TouchButton()
        Me.tb_6 = New GalviRio.TouchButton()
        Me.tb_5 = New GalviRio.TouchButton()
        Me.tb_4 = New GalviRio.TouchButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_backslash = New GalviRio.TouchButton()
        Me.tb_rbracket = New GalviRio.TouchButton()
        Me.tb_lbracket = New GalviRio.TouchButton()
        Me.tb_p = New GalviRio.TouchButton()
        Me.tb_o = New GalviRio.TouchButton()
        Me.tb_i = New GalviRio.TouchButton()
        Me.tb_u = New GalviRio.TouchButton()
        Me.tb_y = New GalviRio.TouchButton()
        Me.tb_t = New GalviRio.TouchButton()
        Me.tb_r = New GalviRio.TouchButton()
        Me.tb_e = New GalviRio.TouchButton()
        Me.tb_w = New GalviRio.TouchButton()
        Me.tb_q = New GalviRio.TouchButton()
        Me.tb_tab = New GalviRio.TouchButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_l = New GalviRio.TouchButton()
        Me.tb_k = New GalviRio.TouchButton()
        Me.tb_j = New GalviRio.TouchButton()
        Me.tb_enter = New GalviRio.TouchButton()
        Me.tb_apostrophe = New GalviRio.TouchButton()
        Me.tb_semicolon = New GalviRio.TouchButton()
        Me.tb_h = New GalviRio.TouchButton()
        Me.tb_s = New GalviRio.TouchButton()
        Me.tb_a = New GalviRio.TouchButton()
        Me.tb_caps = New GalviRio.TouchButton()
        Me.tb_g = New GalviRio.TouchButton()
        Me.tb_f = New GalviRio.TouchButton()
        Me.tb_d = New GalviRio.TouchButton()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_comma = New GalviRio.TouchButton()
        Me.tb_m = New GalviRio.TouchButton()
        Me.tb_n = New GalviRio.TouchButton()
        Me.tb_shiftright = New GalviRio.TouchButton()
        Me.tb_slash = New GalviRio.TouchButton()
        Me.tb_period = New GalviRio.TouchButton()
        Me.tb_x = New GalviRio.TouchButton()
        Me.tb_z = New GalviRio.TouchButton()
        Me.tb_shiftleft = New GalviRio.TouchButton()
        Me.tb_b = New GalviRio.TouchButton()
        Me.tb_v = New GalviRio.TouchButton()
        Me.tb_c = New GalviRio.TouchButton()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.tb_space = New GalviRio.TouchButton()
        Me.txtEntry = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tb_home = New GalviRio.TouchButton()
        Me.tb_right = New GalviRio.TouchButton()
        Me.tb_end = New GalviRio.TouchButton()
        Me.tb_left = New GalviRio.TouchButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.tmrButtonHighlight = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblCancel2 = New System.Windows.Forms.Label()
        Me.lblCancel = New System.Windows.Forms.Label()
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout
        Me.TableLayoutPanel2.SuspendLayout
        Me.TableLayoutPanel3.SuspendLayout
        Me.TableLayoutPanel4.SuspendLayout
        Me.TableLayoutPanel5.SuspendLayout
        Me.TableLayoutPanel6.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.Panel4.SuspendLayout
        Me.Panel3.SuspendLayout
        Me.SuspendLayout
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = true
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel6, 0, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 115)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 645)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 14
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930307!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.930306!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.90601!))
        Me.TableLayoutPanel2.Controls.Add(Me.tb_9, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_8, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_7, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_0, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_backspace, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_equal, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_dash, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_tilde, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tb_4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1016, 129)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'tb_9
        '
        Me.tb_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_9.Image = Nothing
        Me.tb_9.Location = New System.Drawing.Point(630, 0)
        Me.tb_9.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_9.Name = "tb_9"
        Me.tb_9.Size = New System.Drawing.Size(70, 129)
        Me.tb_9.TabIndex = 13
        Me.tb_9.Tag = "9"
        '
        'tb_8
        '
        Me.tb_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_8.Image = Nothing
        Me.tb_8.Location = New System.Drawing.Point(560, 0)
        Me.tb_8.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_8.Name = "tb_8"
        Me.tb_8.Size = New System.Drawing.Size(70, 129)
        Me.tb_8.TabIndex = 12
        Me.tb_8.Tag = "8"
        '
        'tb_7
        '
        Me.tb_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_7.Image = Nothing
        Me.tb_7.Location = New System.Drawing.Point(490, 0)
        Me.tb_7.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_7.Name = "tb_7"
        Me.tb_7.Size = New System.Drawing.Size(70, 129)
        Me.tb_7.TabIndex = 11
        Me.tb_7.Tag = "7"
        '
        'tb_0
        '
        Me.tb_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_0.Image = Nothing
        Me.tb_0.Location = New System.Drawing.Point(700, 0)
        Me.tb_0.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_0.Name = "tb_0"
        Me.tb_0.Size = New System.Drawing.Size(70, 129)
        Me.tb_0.TabIndex = 10
        Me.tb_0.Tag = "0"
        '
        'tb_backspace
        '
        Me.tb_backspace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_backspace.Image = Nothing
        Me.tb_backspace.Location = New System.Drawing.Point(910, 0)
        Me.tb_backspace.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_backspace.Name = "tb_backspace"
        Me.tb_backspace.Size = New System.Drawing.Size(106, 129)
        Me.tb_backspace.TabIndex = 9
        Me.tb_backspace.Tag = "BkSpc"
        '
        'tb_equal
        '
        Me.tb_equal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_equal.Image = Nothing
        Me.tb_equal.Location = New System.Drawing.Point(840, 0)
        Me.tb_equal.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_equal.Name = "tb_equal"
        Me.tb_equal.Size = New System.Drawing.Size(70, 129)
        Me.tb_equal.TabIndex = 8
        Me.tb_equal.Tag = "="
        '
        'tb_dash
        '
        Me.tb_dash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_dash.Image = Nothing
        Me.tb_dash.Location = New System.Drawing.Point(770, 0)
        Me.tb_dash.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_dash.Name = "tb_dash"
        Me.tb_dash.Size = New System.Drawing.Size(70, 129)
        Me.tb_dash.TabIndex = 7
        Me.tb_dash.Tag = "-"
        '
        'tb_2
        '
        Me.tb_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_2.Image = Nothing
        Me.tb_2.Location = New System.Drawing.Point(140, 0)
        Me.tb_2.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_2.Name = "tb_2"
        Me.tb_2.Size = New System.Drawing.Size(70, 129)
        Me.tb_2.TabIndex = 6
        Me.tb_2.Tag = "2"
        '
        'tb_1
        '
        Me.tb_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_1.Image = Nothing
        Me.tb_1.Location = New System.Drawing.Point(70, 0)
        Me.tb_1.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_1.Name = "tb_1"
        Me.tb_1.Size = New System.Drawing.Size(70, 129)
        Me.tb_1.TabIndex = 5
        Me.tb_1.Tag = "1"
        '
        'tb_tilde
        '
        Me.tb_tilde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_tilde.Image = Nothing
        Me.tb_tilde.Location = New System.Drawing.Point(0, 0)
        Me.tb_tilde.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_tilde.Name = "tb_tilde"
        Me.tb_tilde.Size = New System.Drawing.Size(70, 129)
        Me.tb_tilde.TabIndex = 4
        Me.tb_tilde.Tag = "`"
        '
        'tb_3
        '
        Me.tb_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_3.Image = Nothing
        Me.tb_3.Location = New System.Drawing.Point(210, 0)
        Me.tb_3.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_3.Name = "tb_3"
        Me.tb_3.Size = New System.Drawing.Size(70, 129)
        Me.tb_3.TabIndex = 3
        Me.tb_3.Tag = "3"
        '
        'tb_6
        '
        Me.tb_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_6.Image = Nothing
        Me.tb_6.Location = New System.Drawing.Point(420, 0)
        Me.tb_6.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_6.Name = "tb_6"
        Me.tb_6.Size = New System.Drawing.Size(70, 129)
        Me.tb_6.TabIndex = 2
        Me.tb_6.Tag = "6"
        '
        'tb_5
        '
        Me.tb_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_5.Image = Nothing
        Me.tb_5.Location = New System.Drawing.Point(350, 0)
        Me.tb_5.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_5.Name = "tb_5"
        Me.tb_5.Size = New System.Drawing.Size(70, 129)
        Me.tb_5.TabIndex = 1
        Me.tb_5.Tag = "5"
        '
        'tb_4
        '
        Me.tb_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_4.Image = Nothing
        Me.tb_4.Location = New System.Drawing.Point(280, 0)
        Me.tb_4.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_4.Name = "tb_4"
        Me.tb_4.Size = New System.Drawing.Size(70, 129)
        Me.tb_4.TabIndex = 0
        Me.tb_4.Tag = "4"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 14
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.857961!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.897176!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.375932!))
        Me.TableLayoutPanel3.Controls.Add(Me.tb_backslash, 13, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_rbracket, 12, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_lbracket, 11, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_p, 10, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_o, 9, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_i, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_u, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_y, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_t, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_r, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_e, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_w, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_q, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tb_tab, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 129)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1016, 129)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'tb_backslash
        '
        Me.tb_backslash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_backslash.Image = Nothing
        Me.tb_backslash.Location = New System.Drawing.Point(929, 0)
        Me.tb_backslash.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_backslash.Name = "tb_backslash"
        Me.tb_backslash.Size = New System.Drawing.Size(87, 129)
        Me.tb_backslash.TabIndex = 13
        Me.tb_backslash.Tag = "\"
        '
        'tb_rbracket
        '
        Me.tb_rbracket.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_rbracket.Image = Nothing
        Me.tb_rbracket.Location = New System.Drawing.Point(859, 0)
        Me.tb_rbracket.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_rbracket.Name = "tb_rbracket"
        Me.tb_rbracket.Size = New System.Drawing.Size(70, 129)
        Me.tb_rbracket.TabIndex = 12
        Me.tb_rbracket.Tag = "]"
        '
        'tb_lbracket
        '
        Me.tb_lbracket.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_lbracket.Image = Nothing
        Me.tb_lbracket.Location = New System.Drawing.Point(789, 0)
        Me.tb_lbracket.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_lbracket.Name = "tb_lbracket"
        Me.tb_lbracket.Size = New System.Drawing.Size(70, 129)
        Me.tb_lbracket.TabIndex = 11
        Me.tb_lbracket.Tag = "["
        '
        'tb_p
        '
        Me.tb_p.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_p.Image = Nothing
        Me.tb_p.Location = New System.Drawing.Point(719, 0)
        Me.tb_p.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_p.Name = "tb_p"
        Me.tb_p.Size = New System.Drawing.Size(70, 129)
        Me.tb_p.TabIndex = 10
        Me.tb_p.Tag = "p"
        '
        'tb_o
        '
        Me.tb_o.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_o.Image = Nothing
        Me.tb_o.Location = New System.Drawing.Point(649, 0)
        Me.tb_o.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_o.Name = "tb_o"
        Me.tb_o.Size = New System.Drawing.Size(70, 129)
        Me.tb_o.TabIndex = 9
        Me.tb_o.Tag = "o"
        '
        'tb_i
        '
        Me.tb_i.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_i.Image = Nothing
        Me.tb_i.Location = New System.Drawing.Point(579, 0)
        Me.tb_i.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_i.Name = "tb_i"
        Me.tb_i.Size = New System.Drawing.Size(70, 129)
        Me.tb_i.TabIndex = 8
        Me.tb_i.Tag = "i"
        '
        'tb_u
        '
        Me.tb_u.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_u.Image = Nothing
        Me.tb_u.Location = New System.Drawing.Point(509, 0)
        Me.tb_u.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_u.Name = "tb_u"
        Me.tb_u.Size = New System.Drawing.Size(70, 129)
        Me.tb_u.TabIndex = 7
        Me.tb_u.Tag = "u"
        '
        'tb_y
        '
        Me.tb_y.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_y.Image = Nothing
        Me.tb_y.Location = New System.Drawing.Point(439, 0)
        Me.tb_y.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_y.Name = "tb_y"
        Me.tb_y.Size = New System.Drawing.Size(70, 129)
        Me.tb_y.TabIndex = 6
        Me.tb_y.Tag = "y"
        '
        'tb_t
        '
        Me.tb_t.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_t.Image = Nothing
        Me.tb_t.Location = New System.Drawing.Point(369, 0)
        Me.tb_t.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_t.Name = "tb_t"
        Me.tb_t.Size = New System.Drawing.Size(70, 129)
        Me.tb_t.TabIndex = 5
        Me.tb_t.Tag = "t"
        '
        'tb_r
        '
        Me.tb_r.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_r.Image = Nothing
        Me.tb_r.Location = New System.Drawing.Point(299, 0)
        Me.tb_r.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_r.Name = "tb_r"
        Me.tb_r.Size = New System.Drawing.Size(70, 129)
        Me.tb_r.TabIndex = 4
        Me.tb_r.Tag = "r"
        '
        'tb_e
        '
        Me.tb_e.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_e.Image = Nothing
        Me.tb_e.Location = New System.Drawing.Point(229, 0)
        Me.tb_e.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_e.Name = "tb_e"
        Me.tb_e.Size = New System.Drawing.Size(70, 129)
        Me.tb_e.TabIndex = 3
        Me.tb_e.Tag = "e"
        '
        'tb_w
        '
        Me.tb_w.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_w.Image = Nothing
        Me.tb_w.Location = New System.Drawing.Point(159, 0)
        Me.tb_w.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_w.Name = "tb_w"
        Me.tb_w.Size = New System.Drawing.Size(70, 129)
        Me.tb_w.TabIndex = 2
        Me.tb_w.Tag = "w"
        '
        'tb_q
        '
        Me.tb_q.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_q.Image = Nothing
        Me.tb_q.Location = New System.Drawing.Point(89, 0)
        Me.tb_q.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_q.Name = "tb_q"
        Me.tb_q.Size = New System.Drawing.Size(70, 129)
        Me.tb_q.TabIndex = 1
        Me.tb_q.Tag = "q"
        '
        'tb_tab
        '
        Me.tb_tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_tab.Image = Nothing
        Me.tb_tab.Location = New System.Drawing.Point(0, 0)
        Me.tb_tab.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_tab.Name = "tb_tab"
        Me.tb_tab.Size = New System.Drawing.Size(89, 129)
        Me.tb_tab.TabIndex = 0
        Me.tb_tab.Tag = "Tab"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 13
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.18192!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.102961!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.68551!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel4.Controls.Add(Me.tb_l, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_k, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_j, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_enter, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_apostrophe, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_semicolon, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_h, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_s, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_a, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_caps, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_g, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_f, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tb_d, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 258)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1016, 129)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'tb_l
        '
        Me.tb_l.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_l.Image = Nothing
        Me.tb_l.Location = New System.Drawing.Point(689, 0)
        Me.tb_l.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_l.Name = "tb_l"
        Me.tb_l.Size = New System.Drawing.Size(72, 129)
        Me.tb_l.TabIndex = 13
        Me.tb_l.Tag = "l"
        '
        'tb_k
        '
        Me.tb_k.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_k.Image = Nothing
        Me.tb_k.Location = New System.Drawing.Point(617, 0)
        Me.tb_k.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_k.Name = "tb_k"
        Me.tb_k.Size = New System.Drawing.Size(72, 129)
        Me.tb_k.TabIndex = 12
        Me.tb_k.Tag = "k"
        '
        'tb_j
        '
        Me.tb_j.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_j.Image = Nothing
        Me.tb_j.Location = New System.Drawing.Point(545, 0)
        Me.tb_j.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_j.Name = "tb_j"
        Me.tb_j.Size = New System.Drawing.Size(72, 129)
        Me.tb_j.TabIndex = 11
        Me.tb_j.Tag = "j"
        '
        'tb_enter
        '
        Me.tb_enter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_enter.Image = Nothing
        Me.tb_enter.Location = New System.Drawing.Point(905, 0)
        Me.tb_enter.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_enter.Name = "tb_enter"
        Me.tb_enter.Size = New System.Drawing.Size(111, 129)
        Me.tb_enter.TabIndex = 10
        Me.tb_enter.Tag = "Enter"
        '
        'tb_apostrophe
        '
        Me.tb_apostrophe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_apostrophe.Image = Nothing
        Me.tb_apostrophe.Location = New System.Drawing.Point(833, 0)
        Me.tb_apostrophe.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_apostrophe.Name = "tb_apostrophe"
        Me.tb_apostrophe.Size = New System.Drawing.Size(72, 129)
        Me.tb_apostrophe.TabIndex = 9
        Me.tb_apostrophe.Tag = "'"
        '
        'tb_semicolon
        '
        Me.tb_semicolon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_semicolon.Image = Nothing
        Me.tb_semicolon.Location = New System.Drawing.Point(761, 0)
        Me.tb_semicolon.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_semicolon.Name = "tb_semicolon"
        Me.tb_semicolon.Size = New System.Drawing.Size(72, 129)
        Me.tb_semicolon.TabIndex = 8
        Me.tb_semicolon.Tag = ";"
        '
        'tb_h
        '
        Me.tb_h.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_h.Image = Nothing
        Me.tb_h.Location = New System.Drawing.Point(473, 0)
        Me.tb_h.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_h.Name = "tb_h"
        Me.tb_h.Size = New System.Drawing.Size(72, 129)
        Me.tb_h.TabIndex = 7
        Me.tb_h.Tag = "h"
        '
        'tb_s
        '
        Me.tb_s.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_s.Image = Nothing
        Me.tb_s.Location = New System.Drawing.Point(185, 0)
        Me.tb_s.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_s.Name = "tb_s"
        Me.tb_s.Size = New System.Drawing.Size(72, 129)
        Me.tb_s.TabIndex = 6
        Me.tb_s.Tag = "s"
        '
        'tb_a
        '
        Me.tb_a.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_a.Image = Nothing
        Me.tb_a.Location = New System.Drawing.Point(113, 0)
        Me.tb_a.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_a.Name = "tb_a"
        Me.tb_a.Size = New System.Drawing.Size(72, 129)
        Me.tb_a.TabIndex = 5
        Me.tb_a.Tag = "a"
        '
        'tb_caps
        '
        Me.tb_caps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_caps.Image = Nothing
        Me.tb_caps.Location = New System.Drawing.Point(0, 0)
        Me.tb_caps.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_caps.Name = "tb_caps"
        Me.tb_caps.Size = New System.Drawing.Size(113, 129)
        Me.tb_caps.TabIndex = 4
        Me.tb_caps.Tag = "Caps"
        '
        'tb_g
        '
        Me.tb_g.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_g.Image = Nothing
        Me.tb_g.Location = New System.Drawing.Point(401, 0)
        Me.tb_g.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_g.Name = "tb_g"
        Me.tb_g.Size = New System.Drawing.Size(72, 129)
        Me.tb_g.TabIndex = 3
        Me.tb_g.Tag = "g"
        '
        'tb_f
        '
        Me.tb_f.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_f.Image = Nothing
        Me.tb_f.Location = New System.Drawing.Point(329, 0)
        Me.tb_f.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_f.Name = "tb_f"
        Me.tb_f.Size = New System.Drawing.Size(72, 129)
        Me.tb_f.TabIndex = 2
        Me.tb_f.Tag = "f"
        '
        'tb_d
        '
        Me.tb_d.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_d.Image = Nothing
        Me.tb_d.Location = New System.Drawing.Point(257, 0)
        Me.tb_d.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_d.Name = "tb_d"
        Me.tb_d.Size = New System.Drawing.Size(72, 129)
        Me.tb_d.TabIndex = 1
        Me.tb_d.Tag = "d"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 12
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.52022!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095955!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095956!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095956!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095956!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095956!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095956!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095956!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095956!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095956!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095955!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.52022!))
        Me.TableLayoutPanel5.Controls.Add(Me.tb_comma, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_m, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_n, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_shiftright, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_slash, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_period, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_x, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_z, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_shiftleft, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_b, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_v, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tb_c, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 387)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1016, 129)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'tb_comma
        '
        Me.tb_comma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_comma.Image = Nothing
        Me.tb_comma.Location = New System.Drawing.Point(651, 0)
        Me.tb_comma.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_comma.Name = "tb_comma"
        Me.tb_comma.Size = New System.Drawing.Size(72, 129)
        Me.tb_comma.TabIndex = 12
        Me.tb_comma.Tag = ","
        '
        'tb_m
        '
        Me.tb_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_m.Image = Nothing
        Me.tb_m.Location = New System.Drawing.Point(579, 0)
        Me.tb_m.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_m.Name = "tb_m"
        Me.tb_m.Size = New System.Drawing.Size(72, 129)
        Me.tb_m.TabIndex = 11
        Me.tb_m.Tag = "m"
        '
        'tb_n
        '
        Me.tb_n.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_n.Image = Nothing
        Me.tb_n.Location = New System.Drawing.Point(507, 0)
        Me.tb_n.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_n.Name = "tb_n"
        Me.tb_n.Size = New System.Drawing.Size(72, 129)
        Me.tb_n.TabIndex = 10
        Me.tb_n.Tag = "n"
        '
        'tb_shiftright
        '
        Me.tb_shiftright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_shiftright.Image = Nothing
        Me.tb_shiftright.Location = New System.Drawing.Point(867, 0)
        Me.tb_shiftright.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_shiftright.Name = "tb_shiftright"
        Me.tb_shiftright.Size = New System.Drawing.Size(149, 129)
        Me.tb_shiftright.TabIndex = 9
        Me.tb_shiftright.Tag = "Shift"
        '
        'tb_slash
        '
        Me.tb_slash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_slash.Image = Nothing
        Me.tb_slash.Location = New System.Drawing.Point(795, 0)
        Me.tb_slash.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_slash.Name = "tb_slash"
        Me.tb_slash.Size = New System.Drawing.Size(72, 129)
        Me.tb_slash.TabIndex = 8
        Me.tb_slash.Tag = "/"
        '
        'tb_period
        '
        Me.tb_period.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_period.Image = Nothing
        Me.tb_period.Location = New System.Drawing.Point(723, 0)
        Me.tb_period.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_period.Name = "tb_period"
        Me.tb_period.Size = New System.Drawing.Size(72, 129)
        Me.tb_period.TabIndex = 7
        Me.tb_period.Tag = "."
        '
        'tb_x
        '
        Me.tb_x.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_x.Image = Nothing
        Me.tb_x.Location = New System.Drawing.Point(219, 0)
        Me.tb_x.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_x.Name = "tb_x"
        Me.tb_x.Size = New System.Drawing.Size(72, 129)
        Me.tb_x.TabIndex = 6
        Me.tb_x.Tag = "x"
        '
        'tb_z
        '
        Me.tb_z.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_z.Image = Nothing
        Me.tb_z.Location = New System.Drawing.Point(147, 0)
        Me.tb_z.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_z.Name = "tb_z"
        Me.tb_z.Size = New System.Drawing.Size(72, 129)
        Me.tb_z.TabIndex = 5
        Me.tb_z.Tag = "z"
        '
        'tb_shiftleft
        '
        Me.tb_shiftleft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_shiftleft.Image = Nothing
        Me.tb_shiftleft.Location = New System.Drawing.Point(0, 0)
        Me.tb_shiftleft.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_shiftleft.Name = "tb_shiftleft"
        Me.tb_shiftleft.Size = New System.Drawing.Size(147, 129)
        Me.tb_shiftleft.TabIndex = 4
        Me.tb_shiftleft.Tag = "Shift"
        '
        'tb_b
        '
        Me.tb_b.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_b.Image = Nothing
        Me.tb_b.Location = New System.Drawing.Point(435, 0)
        Me.tb_b.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_b.Name = "tb_b"
        Me.tb_b.Size = New System.Drawing.Size(72, 129)
        Me.tb_b.TabIndex = 3
        Me.tb_b.Tag = "b"
        '
        'tb_v
        '
        Me.tb_v.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_v.Image = Nothing
        Me.tb_v.Location = New System.Drawing.Point(363, 0)
        Me.tb_v.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_v.Name = "tb_v"
        Me.tb_v.Size = New System.Drawing.Size(72, 129)
        Me.tb_v.TabIndex = 2
        Me.tb_v.Tag = "v"
        '
        'tb_c
        '
        Me.tb_c.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_c.Image = Nothing
        Me.tb_c.Location = New System.Drawing.Point(291, 0)
        Me.tb_c.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_c.Name = "tb_c"
        Me.tb_c.Size = New System.Drawing.Size(72, 129)
        Me.tb_c.TabIndex = 1
        Me.tb_c.Tag = "c"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.69233!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.69232!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.23069!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.69232!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.69232!))
        Me.TableLayoutPanel6.Controls.Add(Me.tb_space, 2, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 516)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1016, 129)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'tb_space
        '
        Me.tb_space.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_space.Image = Nothing
        Me.tb_space.Location = New System.Drawing.Point(256, 0)
        Me.tb_space.Margin = New System.Windows.Forms.Padding(0)
        Me.tb_space.Name = "tb_space"
        Me.tb_space.Size = New System.Drawing.Size(500, 129)
        Me.tb_space.TabIndex = 2
        Me.tb_space.Tag = "Space"
        '
        'txtEntry
        '
        Me.txtEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 14!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntry.Location = New System.Drawing.Point(30, 65)
        Me.txtEntry.Name = "txtEntry"
        Me.txtEntry.Size = New System.Drawing.Size(512, 29)
        Me.txtEntry.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lblPrompt)
        Me.Panel1.Controls.Add(Me.txtEntry)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(910, 115)
        Me.Panel1.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Controls.Add(Me.tb_home)
        Me.Panel4.Controls.Add(Me.tb_right)
        Me.Panel4.Controls.Add(Me.tb_end)
        Me.Panel4.Controls.Add(Me.tb_left)
        Me.Panel4.Location = New System.Drawing.Point(570, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(320, 115)
        Me.Panel4.TabIndex = 5
        '
        'tb_home
        '
        Me.tb_home.Image = Nothing
        Me.tb_home.Location = New System.Drawing.Point(0, 0)
        Me.tb_home.Name = "tb_home"
        Me.tb_home.Size = New System.Drawing.Size(80, 115)
        Me.tb_home.TabIndex = 4
        Me.tb_home.Tag = "home"
        '
        'tb_right
        '
        Me.tb_right.Image = My.Resources.Resources.ArrowRight
        Me.tb_right.Location = New System.Drawing.Point(160, 0)
        Me.tb_right.Name = "tb_right"
        Me.tb_right.Size = New System.Drawing.Size(80, 115)
        Me.tb_right.TabIndex = 4
        Me.tb_right.Tag = "//right"
        '
        'tb_end
        '
        Me.tb_end.Image = Nothing
        Me.tb_end.Location = New System.Drawing.Point(240, 0)
        Me.tb_end.Name = "tb_end"
        Me.tb_end.Size = New System.Drawing.Size(80, 115)
        Me.tb_end.TabIndex = 4
        Me.tb_end.Tag = "end"
        '
        'tb_left
        '
        Me.tb_left.Image = CType(resources.GetObject("tb_left.Image"),System.Drawing.Image)
        Me.tb_left.Location = New System.Drawing.Point(80, 0)
        Me.tb_left.Name = "tb_left"
        Me.tb_left.Size = New System.Drawing.Size(80, 115)
        Me.tb_left.TabIndex = 4
        Me.tb_left.Tag = "//left"
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(910, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(105, 100)
        Me.Panel2.TabIndex = 3
        '
        'lblPrompt
        '
        Me.lblPrompt.AutoSize = true
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 14!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.Location = New System.Drawing.Point(30, 35)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(249, 24)
        Me.lblPrompt.TabIndex = 2
        Me.lblPrompt.Text = "Please Enter Your Password"
        '
        'tmrButtonHighlight
        '
        Me.tmrButtonHighlight.Interval = 200
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackgroundImage = CType(My.Resources.Resources.Cancel, System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.lblCancel2)
        Me.Panel3.Controls.Add(Me.lblCancel)
        Me.Panel3.Location = New System.Drawing.Point(910, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(107, 115)
        Me.Panel3.TabIndex = 3
        '
        'lblCancel2
        '
        Me.lblCancel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCancel2.BackColor = System.Drawing.Color.Black
        Me.lblCancel2.ForeColor = System.Drawing.Color.White
        Me.lblCancel2.Location = New System.Drawing.Point(20, 70)
        Me.lblCancel2.Name = "lblCancel2"
        Me.lblCancel2.Size = New System.Drawing.Size(63, 23)
        Me.lblCancel2.TabIndex = 7
        Me.lblCancel2.Text = "Cancel"
        Me.lblCancel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCancel
        '
        Me.lblCancel.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.lblCancel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 26!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancel.ForeColor = System.Drawing.Color.White
        Me.lblCancel.Image = CType(My.Resources.Resources.Cancel, System.Drawing.Image)
        Me.lblCancel.Location = New System.Drawing.Point(0, 0)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(107, 115)
        Me.lblCancel.TabIndex = 6
        Me.lblCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrTimeout
        '
        Me.tmrTimeout.Interval = 1000
        '
        'frmPIN
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1016, 760)
        Me.ControlBox = false
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmPIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.TableLayoutPanel3.ResumeLayout(false)
        Me.TableLayoutPanel4.ResumeLayout(false)
        Me.TableLayoutPanel5.ResumeLayout(false)
        Me.TableLayoutPanel6.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.Panel4.ResumeLayout(false)
        Me.Panel3.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tb_4 As GalviRio.TouchButton
    Friend WithEvents tb_9 As GalviRio.TouchButton
    Friend WithEvents tb_8 As GalviRio.TouchButton
    Friend WithEvents tb_7 As GalviRio.TouchButton
    Friend WithEvents tb_0 As GalviRio.TouchButton
    Friend WithEvents tb_backspace As GalviRio.TouchButton
    Friend WithEvents tb_equal As GalviRio.TouchButton
    Friend WithEvents tb_dash As GalviRio.TouchButton
    Friend WithEvents tb_2 As GalviRio.TouchButton
    Friend WithEvents tb_1 As GalviRio.TouchButton
    Friend WithEvents tb_3 As GalviRio.TouchButton
    Friend WithEvents tb_6 As GalviRio.TouchButton
    Friend WithEvents tb_5 As GalviRio.TouchButton
    Friend WithEvents tb_l As GalviRio.TouchButton
    Friend WithEvents tb_k As GalviRio.TouchButton
    Friend WithEvents tb_j As GalviRio.TouchButton
    Friend WithEvents tb_enter As GalviRio.TouchButton
    Friend WithEvents tb_apostrophe As GalviRio.TouchButton
    Friend WithEvents tb_semicolon As GalviRio.TouchButton
    Friend WithEvents tb_h As GalviRio.TouchButton
    Friend WithEvents tb_s As GalviRio.TouchButton
    Friend WithEvents tb_a As GalviRio.TouchButton
    Friend WithEvents tb_caps As GalviRio.TouchButton
    Friend WithEvents tb_g As GalviRio.TouchButton
    Friend WithEvents tb_f As GalviRio.TouchButton
    Friend WithEvents tb_d As GalviRio.TouchButton
    Friend WithEvents tb_comma As GalviRio.TouchButton
    Friend WithEvents tb_m As GalviRio.TouchButton
    Friend WithEvents tb_n As GalviRio.TouchButton
    Friend WithEvents tb_shiftright As GalviRio.TouchButton
    Friend WithEvents tb_slash As GalviRio.TouchButton
    Friend WithEvents tb_period As GalviRio.TouchButton
    Friend WithEvents tb_x As GalviRio.TouchButton
    Friend WithEvents tb_z As GalviRio.TouchButton
    Friend WithEvents tb_shiftleft As GalviRio.TouchButton
    Friend WithEvents tb_b As GalviRio.TouchButton
    Friend WithEvents tb_v As GalviRio.TouchButton
    Friend WithEvents tb_c As GalviRio.TouchButton
    Friend WithEvents tb_backslash As GalviRio.TouchButton
    Friend WithEvents tb_rbracket As GalviRio.TouchButton
    Friend WithEvents tb_lbracket As GalviRio.TouchButton
    Friend WithEvents tb_p As GalviRio.TouchButton
    Friend WithEvents tb_o As GalviRio.TouchButton
    Friend WithEvents tb_i As GalviRio.TouchButton
    Friend WithEvents tb_u As GalviRio.TouchButton
    Friend WithEvents tb_y As GalviRio.TouchButton
    Friend WithEvents tb_t As GalviRio.TouchButton
    Friend WithEvents tb_r As GalviRio.TouchButton
    Friend WithEvents tb_e As GalviRio.TouchButton
    Friend WithEvents tb_w As GalviRio.TouchButton
    Friend WithEvents tb_q As GalviRio.TouchButton
    Friend WithEvents tb_tab As GalviRio.TouchButton
    Friend WithEvents tb_space As GalviRio.TouchButton
    Friend WithEvents txtEntry As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Private WithEvents tmrButtonHighlight As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblCancel As System.Windows.Forms.Label
    Friend WithEvents lblCancel2 As System.Windows.Forms.Label
    Friend WithEvents tb_home As GalviRio.TouchButton
    Friend WithEvents tb_right As GalviRio.TouchButton
    Friend WithEvents tb_left As GalviRio.TouchButton
    Friend WithEvents tb_end As GalviRio.TouchButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents tb_tilde As GalviRio.TouchButton
    Private WithEvents tmrTimeout As System.Windows.Forms.Timer
End Class
