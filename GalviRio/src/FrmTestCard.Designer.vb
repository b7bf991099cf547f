<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTestCard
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
        Me.btnData = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.lblRvs = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblUltra = New System.Windows.Forms.Label()
        Me.lblUltra2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.btnFoneyPayment = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.btnPartialPayment = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button87 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button89 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btn_webservice = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Littlelight1 = New GalviRio.littlelight()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnData
        '
        Me.btnData.Location = New System.Drawing.Point(19, 399)
        Me.btnData.Name = "btnData"
        Me.btnData.Size = New System.Drawing.Size(75, 23)
        Me.btnData.TabIndex = 0
        Me.btnData.Text = "Data Folder"
        Me.btnData.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Demo Patrons"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 347)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Patron"
        '
        'lblTimeout
        '
        Me.lblTimeout.AutoSize = True
        Me.lblTimeout.Location = New System.Drawing.Point(24, 384)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(41, 13)
        Me.lblTimeout.TabIndex = 6
        Me.lblTimeout.Text = "timeout"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(706, 431)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(100, 23)
        Me.Button19.TabIndex = 24
        Me.Button19.Tag = "30135"
        Me.Button19.Text = "30135"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(706, 452)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(100, 23)
        Me.Button20.TabIndex = 25
        Me.Button20.Tag = "98012"
        Me.Button20.Text = "98012"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(48, 311)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(100, 23)
        Me.Button26.TabIndex = 18
        Me.Button26.Tag = "99014000000010"
        Me.Button26.Text = "99014000000010"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(96, 4)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(25, 23)
        Me.Button27.TabIndex = 18
        Me.Button27.Tag = "99001000000010"
        Me.Button27.Text = "1"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(121, 4)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(25, 23)
        Me.Button29.TabIndex = 18
        Me.Button29.Tag = "99002000000010"
        Me.Button29.Text = "2"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(146, 4)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(25, 23)
        Me.Button30.TabIndex = 18
        Me.Button30.Tag = "99003000000010"
        Me.Button30.Text = "3"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(171, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 23)
        Me.Button1.TabIndex = 18
        Me.Button1.Tag = "99004000000010"
        Me.Button1.Text = "4"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(196, 4)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(27, 23)
        Me.Button32.TabIndex = 18
        Me.Button32.Tag = "99005000000010"
        Me.Button32.Text = "5"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(297, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Demo Items"
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(367, 4)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(27, 23)
        Me.Button33.TabIndex = 18
        Me.Button33.Tag = "99011000000010,F"
        Me.Button33.Text = "11"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(392, 4)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(27, 23)
        Me.Button34.TabIndex = 18
        Me.Button34.Tag = "99012000000010,F"
        Me.Button34.Text = "C"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(417, 4)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(27, 23)
        Me.Button35.TabIndex = 18
        Me.Button35.Tag = "99013000000010,F"
        Me.Button35.Text = "13"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(442, 4)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(27, 23)
        Me.Button36.TabIndex = 18
        Me.Button36.Tag = "99014000000010,F"
        Me.Button36.Text = "C"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(467, 4)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(27, 23)
        Me.Button37.TabIndex = 18
        Me.Button37.Tag = "99015000000010,F"
        Me.Button37.Text = "C"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(492, 4)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(27, 23)
        Me.Button38.TabIndex = 18
        Me.Button38.Tag = "99016000000010,F"
        Me.Button38.Text = "C"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(517, 4)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(27, 23)
        Me.Button39.TabIndex = 18
        Me.Button39.Tag = "99017000000010,F"
        Me.Button39.Text = "17"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(542, 4)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(27, 23)
        Me.Button40.TabIndex = 18
        Me.Button40.Tag = "99018000000010,F"
        Me.Button40.Text = "C"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(567, 4)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(27, 23)
        Me.Button41.TabIndex = 18
        Me.Button41.Tag = "99019000000010,F"
        Me.Button41.Text = "19"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(592, 4)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(27, 23)
        Me.Button42.TabIndex = 18
        Me.Button42.Tag = "99020000000010,F"
        Me.Button42.Text = "20"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(367, 25)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(27, 23)
        Me.Button43.TabIndex = 18
        Me.Button43.Tag = "99011000000010,R"
        Me.Button43.Text = "11"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(392, 25)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(27, 23)
        Me.Button44.TabIndex = 18
        Me.Button44.Tag = "99012000000010,R"
        Me.Button44.Text = "C"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(417, 25)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(27, 23)
        Me.Button45.TabIndex = 18
        Me.Button45.Tag = "99013000000010,R"
        Me.Button45.Text = "13"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(442, 25)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(27, 23)
        Me.Button46.TabIndex = 18
        Me.Button46.Tag = "99014000000010,R"
        Me.Button46.Text = "C"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(467, 25)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(27, 23)
        Me.Button47.TabIndex = 18
        Me.Button47.Tag = "99015000000010,R"
        Me.Button47.Text = "C"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(492, 25)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(27, 23)
        Me.Button48.TabIndex = 18
        Me.Button48.Tag = "99016000000010,R"
        Me.Button48.Text = "C"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(517, 25)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(27, 23)
        Me.Button49.TabIndex = 18
        Me.Button49.Tag = "99017000000010,R"
        Me.Button49.Text = "17"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(542, 25)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(27, 23)
        Me.Button50.TabIndex = 18
        Me.Button50.Tag = "99018000000010,R"
        Me.Button50.Text = "C"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(567, 25)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(27, 23)
        Me.Button51.TabIndex = 18
        Me.Button51.Tag = "99019000000010,R"
        Me.Button51.Text = "19"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(592, 25)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(27, 23)
        Me.Button52.TabIndex = 18
        Me.Button52.Tag = "99020000000010,R"
        Me.Button52.Text = "20"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'lblRvs
        '
        Me.lblRvs.AutoSize = True
        Me.lblRvs.Location = New System.Drawing.Point(297, 30)
        Me.lblRvs.Name = "lblRvs"
        Me.lblRvs.Size = New System.Drawing.Size(60, 13)
        Me.lblRvs.TabIndex = 5
        Me.lblRvs.Text = "Backwards"
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(25, 492)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(39, 13)
        Me.lblState.TabIndex = 29
        Me.lblState.Text = "Label7"
        '
        'lblUltra
        '
        Me.lblUltra.AutoSize = True
        Me.lblUltra.Location = New System.Drawing.Point(50, 452)
        Me.lblUltra.Name = "lblUltra"
        Me.lblUltra.Size = New System.Drawing.Size(39, 13)
        Me.lblUltra.TabIndex = 29
        Me.lblUltra.Text = "lblUltra"
        '
        'lblUltra2
        '
        Me.lblUltra2.AutoSize = True
        Me.lblUltra2.Location = New System.Drawing.Point(50, 472)
        Me.lblUltra2.Name = "lblUltra2"
        Me.lblUltra2.Size = New System.Drawing.Size(45, 13)
        Me.lblUltra2.TabIndex = 29
        Me.lblUltra2.Text = "lblUltra2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 452)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "ucal="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 472)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "uraw="
        '
        'Button59
        '
        Me.Button59.Location = New System.Drawing.Point(223, 4)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(27, 23)
        Me.Button59.TabIndex = 18
        Me.Button59.Tag = "99006000000010"
        Me.Button59.Text = "6"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.Location = New System.Drawing.Point(296, 372)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(100, 23)
        Me.Button60.TabIndex = 20
        Me.Button60.Tag = "33306002186916"
        Me.Button60.Text = "test item 25c"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(236, 300)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Westbrook"
        '
        'Button63
        '
        Me.Button63.Location = New System.Drawing.Point(296, 296)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(100, 23)
        Me.Button63.TabIndex = 20
        Me.Button63.Tag = "33306002186932"
        Me.Button63.Text = "test patron"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button64
        '
        Me.Button64.Location = New System.Drawing.Point(296, 403)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(100, 23)
        Me.Button64.TabIndex = 20
        Me.Button64.Tag = "31299007601215"
        Me.Button64.Text = "test item 50c"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'btnFoneyPayment
        '
        Me.btnFoneyPayment.Location = New System.Drawing.Point(192, 380)
        Me.btnFoneyPayment.Name = "btnFoneyPayment"
        Me.btnFoneyPayment.Size = New System.Drawing.Size(100, 23)
        Me.btnFoneyPayment.TabIndex = 32
        Me.btnFoneyPayment.Text = "Foney Payment"
        Me.btnFoneyPayment.UseVisualStyleBackColor = True
        '
        'Button65
        '
        Me.Button65.Location = New System.Drawing.Point(296, 320)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(100, 23)
        Me.Button65.TabIndex = 20
        Me.Button65.Tag = "31299007600662"
        Me.Button65.Text = "patron w/fines"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Button66
        '
        Me.Button66.Location = New System.Drawing.Point(296, 428)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(100, 23)
        Me.Button66.TabIndex = 20
        Me.Button66.Tag = "33306002186619"
        Me.Button66.Text = "momma mia 25c"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(296, 344)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(100, 23)
        Me.Button67.TabIndex = 20
        Me.Button67.Tag = "33306002186940"
        Me.Button67.Text = "patron w/charges"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'btnPartialPayment
        '
        Me.btnPartialPayment.Location = New System.Drawing.Point(192, 404)
        Me.btnPartialPayment.Name = "btnPartialPayment"
        Me.btnPartialPayment.Size = New System.Drawing.Size(100, 23)
        Me.btnPartialPayment.TabIndex = 32
        Me.btnPartialPayment.Text = "Partial Payment"
        Me.btnPartialPayment.UseVisualStyleBackColor = True
        '
        'Button69
        '
        Me.Button69.Location = New System.Drawing.Point(196, 320)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(100, 23)
        Me.Button69.TabIndex = 20
        Me.Button69.Tag = "31299007601256"
        Me.Button69.Text = "Belching Bob"
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.Location = New System.Drawing.Point(300, 260)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(100, 23)
        Me.Button87.TabIndex = 20
        Me.Button87.Tag = "31724011081104"
        Me.Button87.Text = "Courtesy Pbk"
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(427, 296)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(100, 23)
        Me.Button18.TabIndex = 20
        Me.Button18.Tag = "31724011818711"
        Me.Button18.Text = "Courtesy TCC"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button89
        '
        Me.Button89.Location = New System.Drawing.Point(706, 411)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(100, 23)
        Me.Button89.TabIndex = 18
        Me.Button89.Tag = "1888800598"
        Me.Button89.Text = "1888800598"
        Me.Button89.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(685, 366)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(160, 20)
        Me.TextBox1.TabIndex = 37
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(494, 481)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(160, 20)
        Me.TextBox2.TabIndex = 37
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(845, 363)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 23)
        Me.Button3.TabIndex = 18
        Me.Button3.Tag = "99001000000010"
        Me.Button3.Text = "S"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(654, 479)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(25, 23)
        Me.Button13.TabIndex = 18
        Me.Button13.Tag = "99001000000010"
        Me.Button13.Text = "S"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(630, 414)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Eastfield-->"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(809, 410)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(100, 23)
        Me.Button14.TabIndex = 18
        Me.Button14.Tag = "1888800547"
        Me.Button14.Text = "1888800547"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(718, 210)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(100, 23)
        Me.Button15.TabIndex = 18
        Me.Button15.Tag = "888889388"
        Me.Button15.Text = "888889388"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(821, 209)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(100, 23)
        Me.Button22.TabIndex = 18
        Me.Button22.Tag = "888889389"
        Me.Button22.Text = "888889389"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(718, 230)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(100, 23)
        Me.Button25.TabIndex = 24
        Me.Button25.Tag = "0207500097846"
        Me.Button25.Text = "0207500097846"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(718, 251)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(100, 23)
        Me.Button28.TabIndex = 25
        Me.Button28.Tag = "0207400268901"
        Me.Button28.Text = "0207400268901"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(642, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Eastfield-->"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(837, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Scanner-->"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Button71
        '
        Me.Button71.Location = New System.Drawing.Point(178, 481)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(100, 23)
        Me.Button71.TabIndex = 18
        Me.Button71.Tag = "1111115"
        Me.Button71.Text = "1111115"
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button72
        '
        Me.Button72.Location = New System.Drawing.Point(48, 220)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(100, 23)
        Me.Button72.TabIndex = 18
        Me.Button72.TabStop = False
        Me.Button72.Tag = "31724011706775"
        Me.Button72.Text = "31724011706775"
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(48, 191)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.TabIndex = 18
        Me.Button2.TabStop = False
        Me.Button2.Tag = "31724011725361"
        Me.Button2.Text = "31724011725361"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(284, 504)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 23)
        Me.Button4.TabIndex = 18
        Me.Button4.TabStop = False
        Me.Button4.Tag = "1110502"
        Me.Button4.Text = "1110502"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(284, 528)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.TabIndex = 18
        Me.Button5.TabStop = False
        Me.Button5.Tag = "31724009994870"
        Me.Button5.Text = "31724009994870"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(390, 504)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 23)
        Me.Button6.TabIndex = 18
        Me.Button6.TabStop = False
        Me.Button6.Tag = "31724009000967"
        Me.Button6.Text = "31724009000967"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(390, 528)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 23)
        Me.Button7.TabIndex = 18
        Me.Button7.TabStop = False
        Me.Button7.Tag = "31724011204805"
        Me.Button7.Text = "31724011204805"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(284, 481)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(100, 23)
        Me.Button8.TabIndex = 18
        Me.Button8.Tag = "1144426"
        Me.Button8.Text = "1144426"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(496, 504)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 23)
        Me.Button9.TabIndex = 18
        Me.Button9.Tag = "21724004779807"
        Me.Button9.Text = "21724004779807"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'btn_webservice
        '
        Me.btn_webservice.Location = New System.Drawing.Point(390, 479)
        Me.btn_webservice.Name = "btn_webservice"
        Me.btn_webservice.Size = New System.Drawing.Size(62, 23)
        Me.btn_webservice.TabIndex = 39
        Me.btn_webservice.Text = "webservice"
        Me.btn_webservice.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(617, 504)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(100, 23)
        Me.Button10.TabIndex = 18
        Me.Button10.Tag = "20165101824255"
        Me.Button10.Text = "20165101824255"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(617, 528)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 23)
        Me.Button11.TabIndex = 18
        Me.Button11.Tag = "30821000145394"
        Me.Button11.Text = "30821000145394"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(723, 509)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "<- Northvale"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(717, 528)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(116, 23)
        Me.Button12.TabIndex = 18
        Me.Button12.Tag = "30105102493334"
        Me.Button12.Text = "30105102493334 to"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(48, 162)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(100, 23)
        Me.Button16.TabIndex = 18
        Me.Button16.Tag = "21724003999807"
        Me.Button16.Text = "21724003999807"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(132, 504)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "no exist"
        '
        'Littlelight1
        '
        Me.Littlelight1.IsOn = False
        Me.Littlelight1.Location = New System.Drawing.Point(895, 12)
        Me.Littlelight1.Name = "Littlelight1"
        Me.Littlelight1.OffColor = System.Drawing.Color.DarkGray
        Me.Littlelight1.OnColor = System.Drawing.Color.LightGreen
        Me.Littlelight1.Size = New System.Drawing.Size(26, 21)
        Me.Littlelight1.TabIndex = 38
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(178, 509)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(100, 23)
        Me.Button17.TabIndex = 18
        Me.Button17.Tag = "99001000000010"
        Me.Button17.Text = "99001000000010"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(367, 54)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(123, 23)
        Me.Button21.TabIndex = 18
        Me.Button21.Tag = "0172400399807"
        Me.Button21.Text = "0172400399807"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(300, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "UPC"
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(367, 74)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(123, 23)
        Me.Button23.TabIndex = 18
        Me.Button23.Tag = "9780747595823"
        Me.Button23.Text = "9780747595823"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(726, 13)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 23)
        Me.btnTest.TabIndex = 40
        Me.btnTest.Text = "Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'FrmTestCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(962, 581)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btn_webservice)
        Me.Controls.Add(Me.Littlelight1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnPartialPayment)
        Me.Controls.Add(Me.btnFoneyPayment)
        Me.Controls.Add(Me.lblUltra2)
        Me.Controls.Add(Me.lblUltra)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblRvs)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button67)
        Me.Controls.Add(Me.Button65)
        Me.Controls.Add(Me.Button69)
        Me.Controls.Add(Me.Button63)
        Me.Controls.Add(Me.Button64)
        Me.Controls.Add(Me.Button66)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button87)
        Me.Controls.Add(Me.Button60)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button72)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button71)
        Me.Controls.Add(Me.Button89)
        Me.Controls.Add(Me.Button52)
        Me.Controls.Add(Me.Button42)
        Me.Controls.Add(Me.Button51)
        Me.Controls.Add(Me.Button41)
        Me.Controls.Add(Me.Button50)
        Me.Controls.Add(Me.Button40)
        Me.Controls.Add(Me.Button49)
        Me.Controls.Add(Me.Button39)
        Me.Controls.Add(Me.Button48)
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.Button47)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.Button46)
        Me.Controls.Add(Me.Button36)
        Me.Controls.Add(Me.Button45)
        Me.Controls.Add(Me.Button35)
        Me.Controls.Add(Me.Button44)
        Me.Controls.Add(Me.Button34)
        Me.Controls.Add(Me.Button43)
        Me.Controls.Add(Me.Button33)
        Me.Controls.Add(Me.Button59)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button29)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.btnData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(0, 700)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTestCard"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnData As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents lblRvs As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblUltra As System.Windows.Forms.Label
    Friend WithEvents lblUltra2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents btnFoneyPayment As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents btnPartialPayment As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button87 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Littlelight1 As GalviRio.littlelight
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents btn_webservice As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
End Class
