Partial Class frmCombination
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CmbNo01 = New System.Windows.Forms.ComboBox
        Me.LblNo01 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Pair01 = New System.Windows.Forms.Label
        Me.Pair02 = New System.Windows.Forms.Label
        Me.Pair04 = New System.Windows.Forms.Label
        Me.Pair03 = New System.Windows.Forms.Label
        Me.Pair06 = New System.Windows.Forms.Label
        Me.Pair05 = New System.Windows.Forms.Label
        Me.Pair08 = New System.Windows.Forms.Label
        Me.Pair07 = New System.Windows.Forms.Label
        Me.Pair10 = New System.Windows.Forms.Label
        Me.Pair09 = New System.Windows.Forms.Label
        Me.Pair12 = New System.Windows.Forms.Label
        Me.Pair11 = New System.Windows.Forms.Label
        Me.Pair14 = New System.Windows.Forms.Label
        Me.Pair13 = New System.Windows.Forms.Label
        Me.Pair16 = New System.Windows.Forms.Label
        Me.Pair15 = New System.Windows.Forms.Label
        Me.Pair18 = New System.Windows.Forms.Label
        Me.Pair17 = New System.Windows.Forms.Label
        Me.Pair20 = New System.Windows.Forms.Label
        Me.Pair19 = New System.Windows.Forms.Label
        Me.lblM1 = New System.Windows.Forms.Label
        Me.lblM2 = New System.Windows.Forms.Label
        Me.lblM3 = New System.Windows.Forms.Label
        Me.lblM4 = New System.Windows.Forms.Label
        Me.lblM5 = New System.Windows.Forms.Label
        Me.lblM6 = New System.Windows.Forms.Label
        Me.lblM7 = New System.Windows.Forms.Label
        Me.lblM8 = New System.Windows.Forms.Label
        Me.lblM9 = New System.Windows.Forms.Label
        Me.lblM10 = New System.Windows.Forms.Label
        Me.M1_A = New System.Windows.Forms.TextBox
        Me.M1_B = New System.Windows.Forms.TextBox
        Me.M2_B = New System.Windows.Forms.TextBox
        Me.M2_A = New System.Windows.Forms.TextBox
        Me.M3_B = New System.Windows.Forms.TextBox
        Me.M3_A = New System.Windows.Forms.TextBox
        Me.M4_B = New System.Windows.Forms.TextBox
        Me.M4_A = New System.Windows.Forms.TextBox
        Me.M5_B = New System.Windows.Forms.TextBox
        Me.M5_A = New System.Windows.Forms.TextBox
        Me.M6_B = New System.Windows.Forms.TextBox
        Me.M6_A = New System.Windows.Forms.TextBox
        Me.M7_B = New System.Windows.Forms.TextBox
        Me.M7_A = New System.Windows.Forms.TextBox
        Me.M8_B = New System.Windows.Forms.TextBox
        Me.M8_A = New System.Windows.Forms.TextBox
        Me.M9_B = New System.Windows.Forms.TextBox
        Me.M9_A = New System.Windows.Forms.TextBox
        Me.M10_B = New System.Windows.Forms.TextBox
        Me.M10_A = New System.Windows.Forms.TextBox
        Me.btnMatch = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnSet = New System.Windows.Forms.Button
        Me.chkSingles = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkLeague = New System.Windows.Forms.CheckBox
        Me.cmbHgroup = New System.Windows.Forms.ComboBox
        Me.cmbVgroup = New System.Windows.Forms.ComboBox
        Me.cmbH01 = New System.Windows.Forms.ComboBox
        Me.cmbH02 = New System.Windows.Forms.ComboBox
        Me.cmbH03 = New System.Windows.Forms.ComboBox
        Me.cmbH04 = New System.Windows.Forms.ComboBox
        Me.cmbH05 = New System.Windows.Forms.ComboBox
        Me.cmbH06 = New System.Windows.Forms.ComboBox
        Me.cmbH07 = New System.Windows.Forms.ComboBox
        Me.cmbH08 = New System.Windows.Forms.ComboBox
        Me.cmbH09 = New System.Windows.Forms.ComboBox
        Me.cmbV09 = New System.Windows.Forms.ComboBox
        Me.cmbV08 = New System.Windows.Forms.ComboBox
        Me.cmbV07 = New System.Windows.Forms.ComboBox
        Me.cmbV06 = New System.Windows.Forms.ComboBox
        Me.cmbV05 = New System.Windows.Forms.ComboBox
        Me.cmbV04 = New System.Windows.Forms.ComboBox
        Me.cmbV03 = New System.Windows.Forms.ComboBox
        Me.cmbV02 = New System.Windows.Forms.ComboBox
        Me.cmbV01 = New System.Windows.Forms.ComboBox
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmbNo01
        '
        Me.CmbNo01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNo01.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbNo01.FormattingEnabled = True
        Me.CmbNo01.Location = New System.Drawing.Point(65, 61)
        Me.CmbNo01.Name = "CmbNo01"
        Me.CmbNo01.Size = New System.Drawing.Size(153, 23)
        Me.CmbNo01.TabIndex = 0
        '
        'LblNo01
        '
        Me.LblNo01.AutoSize = True
        Me.LblNo01.Enabled = False
        Me.LblNo01.Location = New System.Drawing.Point(26, 66)
        Me.LblNo01.Name = "LblNo01"
        Me.LblNo01.Size = New System.Drawing.Size(27, 12)
        Me.LblNo01.TabIndex = 20
        Me.LblNo01.Text = "No.1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(262, 30)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "エントリーは 5 名から 20 名まで。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "( エントリーの順番はじゃんけんやくじで決定して下さい )"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(369, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(442, 30)
        Me.Label2.TabIndex = 85
        Me.Label2.Text = "試合の組合せはエントリーされた人数にかかわらず 10 通り表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(エントリーされた人数によってはエントリー順によ" & _
            "り個人個人の試合数が異なる場合があります)"
        '
        'Pair01
        '
        Me.Pair01.BackColor = System.Drawing.SystemColors.Window
        Me.Pair01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair01.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair01.Location = New System.Drawing.Point(370, 60)
        Me.Pair01.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair01.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair01.Name = "Pair01"
        Me.Pair01.Size = New System.Drawing.Size(150, 32)
        Me.Pair01.TabIndex = 40
        Me.Pair01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair02
        '
        Me.Pair02.BackColor = System.Drawing.SystemColors.Window
        Me.Pair02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair02.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair02.Location = New System.Drawing.Point(680, 60)
        Me.Pair02.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair02.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair02.Name = "Pair02"
        Me.Pair02.Size = New System.Drawing.Size(150, 32)
        Me.Pair02.TabIndex = 41
        Me.Pair02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair04
        '
        Me.Pair04.BackColor = System.Drawing.SystemColors.Window
        Me.Pair04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair04.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair04.Location = New System.Drawing.Point(680, 122)
        Me.Pair04.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair04.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair04.Name = "Pair04"
        Me.Pair04.Size = New System.Drawing.Size(150, 32)
        Me.Pair04.TabIndex = 43
        Me.Pair04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair03
        '
        Me.Pair03.BackColor = System.Drawing.SystemColors.Window
        Me.Pair03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair03.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair03.Location = New System.Drawing.Point(370, 122)
        Me.Pair03.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair03.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair03.Name = "Pair03"
        Me.Pair03.Size = New System.Drawing.Size(150, 32)
        Me.Pair03.TabIndex = 42
        Me.Pair03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair06
        '
        Me.Pair06.BackColor = System.Drawing.SystemColors.Window
        Me.Pair06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair06.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair06.Location = New System.Drawing.Point(680, 185)
        Me.Pair06.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair06.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair06.Name = "Pair06"
        Me.Pair06.Size = New System.Drawing.Size(150, 32)
        Me.Pair06.TabIndex = 45
        Me.Pair06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair05
        '
        Me.Pair05.BackColor = System.Drawing.SystemColors.Window
        Me.Pair05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair05.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair05.Location = New System.Drawing.Point(370, 185)
        Me.Pair05.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair05.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair05.Name = "Pair05"
        Me.Pair05.Size = New System.Drawing.Size(150, 32)
        Me.Pair05.TabIndex = 44
        Me.Pair05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair08
        '
        Me.Pair08.BackColor = System.Drawing.SystemColors.Window
        Me.Pair08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair08.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair08.Location = New System.Drawing.Point(680, 248)
        Me.Pair08.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair08.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair08.Name = "Pair08"
        Me.Pair08.Size = New System.Drawing.Size(150, 32)
        Me.Pair08.TabIndex = 47
        Me.Pair08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair07
        '
        Me.Pair07.BackColor = System.Drawing.SystemColors.Window
        Me.Pair07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair07.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair07.Location = New System.Drawing.Point(370, 248)
        Me.Pair07.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair07.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair07.Name = "Pair07"
        Me.Pair07.Size = New System.Drawing.Size(150, 32)
        Me.Pair07.TabIndex = 46
        Me.Pair07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair10
        '
        Me.Pair10.BackColor = System.Drawing.SystemColors.Window
        Me.Pair10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair10.Location = New System.Drawing.Point(680, 311)
        Me.Pair10.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair10.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair10.Name = "Pair10"
        Me.Pair10.Size = New System.Drawing.Size(150, 32)
        Me.Pair10.TabIndex = 49
        Me.Pair10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair09
        '
        Me.Pair09.BackColor = System.Drawing.SystemColors.Window
        Me.Pair09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair09.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair09.Location = New System.Drawing.Point(370, 311)
        Me.Pair09.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair09.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair09.Name = "Pair09"
        Me.Pair09.Size = New System.Drawing.Size(150, 32)
        Me.Pair09.TabIndex = 48
        Me.Pair09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair12
        '
        Me.Pair12.BackColor = System.Drawing.SystemColors.Window
        Me.Pair12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair12.Location = New System.Drawing.Point(680, 374)
        Me.Pair12.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair12.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair12.Name = "Pair12"
        Me.Pair12.Size = New System.Drawing.Size(150, 32)
        Me.Pair12.TabIndex = 51
        Me.Pair12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair11
        '
        Me.Pair11.BackColor = System.Drawing.SystemColors.Window
        Me.Pair11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair11.Location = New System.Drawing.Point(370, 374)
        Me.Pair11.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair11.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair11.Name = "Pair11"
        Me.Pair11.Size = New System.Drawing.Size(150, 32)
        Me.Pair11.TabIndex = 50
        Me.Pair11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair14
        '
        Me.Pair14.BackColor = System.Drawing.SystemColors.Window
        Me.Pair14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair14.Location = New System.Drawing.Point(680, 437)
        Me.Pair14.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair14.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair14.Name = "Pair14"
        Me.Pair14.Size = New System.Drawing.Size(150, 32)
        Me.Pair14.TabIndex = 53
        Me.Pair14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair13
        '
        Me.Pair13.BackColor = System.Drawing.SystemColors.Window
        Me.Pair13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair13.Location = New System.Drawing.Point(370, 437)
        Me.Pair13.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair13.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair13.Name = "Pair13"
        Me.Pair13.Size = New System.Drawing.Size(150, 32)
        Me.Pair13.TabIndex = 52
        Me.Pair13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair16
        '
        Me.Pair16.BackColor = System.Drawing.SystemColors.Window
        Me.Pair16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair16.Location = New System.Drawing.Point(680, 500)
        Me.Pair16.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair16.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair16.Name = "Pair16"
        Me.Pair16.Size = New System.Drawing.Size(150, 32)
        Me.Pair16.TabIndex = 55
        Me.Pair16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair15
        '
        Me.Pair15.BackColor = System.Drawing.SystemColors.Window
        Me.Pair15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair15.Location = New System.Drawing.Point(370, 500)
        Me.Pair15.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair15.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair15.Name = "Pair15"
        Me.Pair15.Size = New System.Drawing.Size(150, 32)
        Me.Pair15.TabIndex = 54
        Me.Pair15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair18
        '
        Me.Pair18.BackColor = System.Drawing.SystemColors.Window
        Me.Pair18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair18.Location = New System.Drawing.Point(680, 563)
        Me.Pair18.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair18.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair18.Name = "Pair18"
        Me.Pair18.Size = New System.Drawing.Size(150, 32)
        Me.Pair18.TabIndex = 57
        Me.Pair18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair17
        '
        Me.Pair17.BackColor = System.Drawing.SystemColors.Window
        Me.Pair17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair17.Location = New System.Drawing.Point(370, 563)
        Me.Pair17.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair17.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair17.Name = "Pair17"
        Me.Pair17.Size = New System.Drawing.Size(150, 32)
        Me.Pair17.TabIndex = 56
        Me.Pair17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair20
        '
        Me.Pair20.BackColor = System.Drawing.SystemColors.Window
        Me.Pair20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair20.Location = New System.Drawing.Point(678, 626)
        Me.Pair20.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair20.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair20.Name = "Pair20"
        Me.Pair20.Size = New System.Drawing.Size(150, 32)
        Me.Pair20.TabIndex = 59
        Me.Pair20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pair19
        '
        Me.Pair19.BackColor = System.Drawing.SystemColors.Window
        Me.Pair19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pair19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pair19.Location = New System.Drawing.Point(372, 626)
        Me.Pair19.MaximumSize = New System.Drawing.Size(150, 32)
        Me.Pair19.MinimumSize = New System.Drawing.Size(150, 32)
        Me.Pair19.Name = "Pair19"
        Me.Pair19.Size = New System.Drawing.Size(150, 32)
        Me.Pair19.TabIndex = 58
        Me.Pair19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblM1
        '
        Me.lblM1.AutoSize = True
        Me.lblM1.Location = New System.Drawing.Point(574, 73)
        Me.lblM1.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM1.Name = "lblM1"
        Me.lblM1.Size = New System.Drawing.Size(52, 12)
        Me.lblM1.TabIndex = 86
        Me.lblM1.Text = "Match 1"
        Me.lblM1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM2
        '
        Me.lblM2.AutoSize = True
        Me.lblM2.Location = New System.Drawing.Point(574, 136)
        Me.lblM2.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM2.Name = "lblM2"
        Me.lblM2.Size = New System.Drawing.Size(52, 12)
        Me.lblM2.TabIndex = 87
        Me.lblM2.Text = "Match 2"
        Me.lblM2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM3
        '
        Me.lblM3.AutoSize = True
        Me.lblM3.Location = New System.Drawing.Point(574, 199)
        Me.lblM3.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM3.Name = "lblM3"
        Me.lblM3.Size = New System.Drawing.Size(52, 12)
        Me.lblM3.TabIndex = 88
        Me.lblM3.Text = "Match 3"
        Me.lblM3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM4
        '
        Me.lblM4.AutoSize = True
        Me.lblM4.Location = New System.Drawing.Point(574, 262)
        Me.lblM4.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM4.Name = "lblM4"
        Me.lblM4.Size = New System.Drawing.Size(52, 12)
        Me.lblM4.TabIndex = 89
        Me.lblM4.Text = "Match 4"
        Me.lblM4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM5
        '
        Me.lblM5.AutoSize = True
        Me.lblM5.Location = New System.Drawing.Point(574, 325)
        Me.lblM5.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM5.Name = "lblM5"
        Me.lblM5.Size = New System.Drawing.Size(52, 12)
        Me.lblM5.TabIndex = 90
        Me.lblM5.Text = "Match 5"
        Me.lblM5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM6
        '
        Me.lblM6.AutoSize = True
        Me.lblM6.Location = New System.Drawing.Point(574, 388)
        Me.lblM6.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM6.Name = "lblM6"
        Me.lblM6.Size = New System.Drawing.Size(52, 12)
        Me.lblM6.TabIndex = 91
        Me.lblM6.Text = "Match 6"
        Me.lblM6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM7
        '
        Me.lblM7.AutoSize = True
        Me.lblM7.Location = New System.Drawing.Point(574, 451)
        Me.lblM7.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM7.Name = "lblM7"
        Me.lblM7.Size = New System.Drawing.Size(52, 12)
        Me.lblM7.TabIndex = 92
        Me.lblM7.Text = "Match 7"
        Me.lblM7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM8
        '
        Me.lblM8.AutoSize = True
        Me.lblM8.Location = New System.Drawing.Point(574, 514)
        Me.lblM8.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM8.Name = "lblM8"
        Me.lblM8.Size = New System.Drawing.Size(52, 12)
        Me.lblM8.TabIndex = 93
        Me.lblM8.Text = "Match 8"
        Me.lblM8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM9
        '
        Me.lblM9.AutoSize = True
        Me.lblM9.Location = New System.Drawing.Point(574, 577)
        Me.lblM9.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM9.Name = "lblM9"
        Me.lblM9.Size = New System.Drawing.Size(52, 12)
        Me.lblM9.TabIndex = 94
        Me.lblM9.Text = "Match 9"
        Me.lblM9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblM10
        '
        Me.lblM10.AutoSize = True
        Me.lblM10.Location = New System.Drawing.Point(574, 640)
        Me.lblM10.MinimumSize = New System.Drawing.Size(52, 12)
        Me.lblM10.Name = "lblM10"
        Me.lblM10.Size = New System.Drawing.Size(52, 12)
        Me.lblM10.TabIndex = 95
        Me.lblM10.Text = "Match 10"
        Me.lblM10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'M1_A
        '
        Me.M1_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M1_A.Location = New System.Drawing.Point(531, 61)
        Me.M1_A.Name = "M1_A"
        Me.M1_A.Size = New System.Drawing.Size(32, 30)
        Me.M1_A.TabIndex = 60
        Me.M1_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M1_B
        '
        Me.M1_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M1_B.Location = New System.Drawing.Point(637, 61)
        Me.M1_B.Name = "M1_B"
        Me.M1_B.Size = New System.Drawing.Size(32, 30)
        Me.M1_B.TabIndex = 61
        Me.M1_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M2_B
        '
        Me.M2_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M2_B.Location = New System.Drawing.Point(637, 124)
        Me.M2_B.Name = "M2_B"
        Me.M2_B.Size = New System.Drawing.Size(32, 30)
        Me.M2_B.TabIndex = 63
        Me.M2_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M2_A
        '
        Me.M2_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M2_A.Location = New System.Drawing.Point(531, 124)
        Me.M2_A.Name = "M2_A"
        Me.M2_A.Size = New System.Drawing.Size(32, 30)
        Me.M2_A.TabIndex = 62
        Me.M2_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M3_B
        '
        Me.M3_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M3_B.Location = New System.Drawing.Point(637, 187)
        Me.M3_B.Name = "M3_B"
        Me.M3_B.Size = New System.Drawing.Size(32, 30)
        Me.M3_B.TabIndex = 65
        Me.M3_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M3_A
        '
        Me.M3_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M3_A.Location = New System.Drawing.Point(531, 187)
        Me.M3_A.Name = "M3_A"
        Me.M3_A.Size = New System.Drawing.Size(32, 30)
        Me.M3_A.TabIndex = 64
        Me.M3_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M4_B
        '
        Me.M4_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M4_B.Location = New System.Drawing.Point(637, 250)
        Me.M4_B.Name = "M4_B"
        Me.M4_B.Size = New System.Drawing.Size(32, 30)
        Me.M4_B.TabIndex = 67
        Me.M4_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M4_A
        '
        Me.M4_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M4_A.Location = New System.Drawing.Point(531, 250)
        Me.M4_A.Name = "M4_A"
        Me.M4_A.Size = New System.Drawing.Size(32, 30)
        Me.M4_A.TabIndex = 66
        Me.M4_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M5_B
        '
        Me.M5_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M5_B.Location = New System.Drawing.Point(637, 313)
        Me.M5_B.Name = "M5_B"
        Me.M5_B.Size = New System.Drawing.Size(32, 30)
        Me.M5_B.TabIndex = 69
        Me.M5_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M5_A
        '
        Me.M5_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M5_A.Location = New System.Drawing.Point(531, 313)
        Me.M5_A.Name = "M5_A"
        Me.M5_A.Size = New System.Drawing.Size(32, 30)
        Me.M5_A.TabIndex = 68
        Me.M5_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M6_B
        '
        Me.M6_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M6_B.Location = New System.Drawing.Point(637, 376)
        Me.M6_B.Name = "M6_B"
        Me.M6_B.Size = New System.Drawing.Size(32, 30)
        Me.M6_B.TabIndex = 71
        Me.M6_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M6_A
        '
        Me.M6_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M6_A.Location = New System.Drawing.Point(531, 376)
        Me.M6_A.Name = "M6_A"
        Me.M6_A.Size = New System.Drawing.Size(32, 30)
        Me.M6_A.TabIndex = 70
        Me.M6_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M7_B
        '
        Me.M7_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M7_B.Location = New System.Drawing.Point(637, 439)
        Me.M7_B.Name = "M7_B"
        Me.M7_B.Size = New System.Drawing.Size(32, 30)
        Me.M7_B.TabIndex = 73
        Me.M7_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M7_A
        '
        Me.M7_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M7_A.Location = New System.Drawing.Point(531, 439)
        Me.M7_A.Name = "M7_A"
        Me.M7_A.Size = New System.Drawing.Size(32, 30)
        Me.M7_A.TabIndex = 72
        Me.M7_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M8_B
        '
        Me.M8_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M8_B.Location = New System.Drawing.Point(637, 502)
        Me.M8_B.Name = "M8_B"
        Me.M8_B.Size = New System.Drawing.Size(32, 30)
        Me.M8_B.TabIndex = 75
        Me.M8_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M8_A
        '
        Me.M8_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M8_A.Location = New System.Drawing.Point(531, 502)
        Me.M8_A.Name = "M8_A"
        Me.M8_A.Size = New System.Drawing.Size(32, 30)
        Me.M8_A.TabIndex = 74
        Me.M8_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M9_B
        '
        Me.M9_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M9_B.Location = New System.Drawing.Point(637, 565)
        Me.M9_B.Name = "M9_B"
        Me.M9_B.Size = New System.Drawing.Size(32, 30)
        Me.M9_B.TabIndex = 77
        Me.M9_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M9_A
        '
        Me.M9_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M9_A.Location = New System.Drawing.Point(531, 565)
        Me.M9_A.Name = "M9_A"
        Me.M9_A.Size = New System.Drawing.Size(32, 30)
        Me.M9_A.TabIndex = 76
        Me.M9_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M10_B
        '
        Me.M10_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M10_B.Location = New System.Drawing.Point(636, 628)
        Me.M10_B.Name = "M10_B"
        Me.M10_B.Size = New System.Drawing.Size(32, 30)
        Me.M10_B.TabIndex = 79
        Me.M10_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'M10_A
        '
        Me.M10_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M10_A.Location = New System.Drawing.Point(532, 628)
        Me.M10_A.Name = "M10_A"
        Me.M10_A.Size = New System.Drawing.Size(32, 30)
        Me.M10_A.TabIndex = 78
        Me.M10_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMatch
        '
        Me.btnMatch.Enabled = False
        Me.btnMatch.Location = New System.Drawing.Point(256, 248)
        Me.btnMatch.Name = "btnMatch"
        Me.btnMatch.Size = New System.Drawing.Size(75, 23)
        Me.btnMatch.TabIndex = 80
        Me.btnMatch.Text = "AUTO"
        Me.btnMatch.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(256, 446)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 82
        Me.btnNext.Text = "NEXT"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Enabled = False
        Me.btnSet.Location = New System.Drawing.Point(256, 347)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(75, 23)
        Me.btnSet.TabIndex = 81
        Me.btnSet.Text = "SET"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'chkSingles
        '
        Me.chkSingles.AutoSize = True
        Me.chkSingles.Location = New System.Drawing.Point(245, 122)
        Me.chkSingles.Name = "chkSingles"
        Me.chkSingles.Size = New System.Drawing.Size(89, 16)
        Me.chkSingles.TabIndex = 97
        Me.chkSingles.Text = "Singles (Fix)"
        Me.chkSingles.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(244, 490)
        Me.Label3.MaximumSize = New System.Drawing.Size(101, 0)
        Me.Label3.MinimumSize = New System.Drawing.Size(101, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 165)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "次の試合結果入力欄に結果が入力済みの試合はスキップする事ができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ダミーの" & _
            "数字 (0:0) を入力しておくことで、意図的にスキップさせて多面展開に利用することが可能です。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(244, 141)
        Me.Label4.MaximumSize = New System.Drawing.Size(101, 0)
        Me.Label4.MinimumSize = New System.Drawing.Size(101, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 90)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "ペアを固定したい場合は、エントリーをペア名に (スラッシュを使用) して Singles をチェックして下さい" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ex. name" & _
            " / name)"
        '
        'chkLeague
        '
        Me.chkLeague.AutoSize = True
        Me.chkLeague.Location = New System.Drawing.Point(245, 88)
        Me.chkLeague.Name = "chkLeague"
        Me.chkLeague.Size = New System.Drawing.Size(58, 16)
        Me.chkLeague.TabIndex = 96
        Me.chkLeague.Text = "Teams"
        Me.ToolTip2.SetToolTip(Me.chkLeague, "団体戦")
        Me.chkLeague.UseVisualStyleBackColor = True
        '
        'cmbHgroup
        '
        Me.cmbHgroup.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHgroup.FormattingEnabled = True
        Me.cmbHgroup.Location = New System.Drawing.Point(370, 62)
        Me.cmbHgroup.MaximumSize = New System.Drawing.Size(193, 0)
        Me.cmbHgroup.MinimumSize = New System.Drawing.Size(193, 0)
        Me.cmbHgroup.Name = "cmbHgroup"
        Me.cmbHgroup.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbHgroup.Size = New System.Drawing.Size(193, 27)
        Me.cmbHgroup.TabIndex = 100
        Me.cmbHgroup.Visible = False
        '
        'cmbVgroup
        '
        Me.cmbVgroup.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVgroup.FormattingEnabled = True
        Me.cmbVgroup.Location = New System.Drawing.Point(637, 62)
        Me.cmbVgroup.MaximumSize = New System.Drawing.Size(193, 0)
        Me.cmbVgroup.MinimumSize = New System.Drawing.Size(193, 0)
        Me.cmbVgroup.Name = "cmbVgroup"
        Me.cmbVgroup.Size = New System.Drawing.Size(193, 27)
        Me.cmbVgroup.TabIndex = 101
        Me.cmbVgroup.Visible = False
        '
        'cmbH01
        '
        Me.cmbH01.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH01.FormattingEnabled = True
        Me.cmbH01.Location = New System.Drawing.Point(370, 127)
        Me.cmbH01.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH01.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH01.Name = "cmbH01"
        Me.cmbH01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH01.Size = New System.Drawing.Size(156, 23)
        Me.cmbH01.TabIndex = 102
        Me.ToolTip2.SetToolTip(Me.cmbH01, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH01.Visible = False
        '
        'cmbH02
        '
        Me.cmbH02.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH02.FormattingEnabled = True
        Me.cmbH02.Location = New System.Drawing.Point(370, 190)
        Me.cmbH02.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH02.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH02.Name = "cmbH02"
        Me.cmbH02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH02.Size = New System.Drawing.Size(156, 23)
        Me.cmbH02.TabIndex = 103
        Me.ToolTip2.SetToolTip(Me.cmbH02, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH02.Visible = False
        '
        'cmbH03
        '
        Me.cmbH03.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH03.FormattingEnabled = True
        Me.cmbH03.Location = New System.Drawing.Point(370, 253)
        Me.cmbH03.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH03.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH03.Name = "cmbH03"
        Me.cmbH03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH03.Size = New System.Drawing.Size(156, 23)
        Me.cmbH03.TabIndex = 104
        Me.ToolTip2.SetToolTip(Me.cmbH03, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH03.Visible = False
        '
        'cmbH04
        '
        Me.cmbH04.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH04.FormattingEnabled = True
        Me.cmbH04.Location = New System.Drawing.Point(370, 316)
        Me.cmbH04.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH04.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH04.Name = "cmbH04"
        Me.cmbH04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH04.Size = New System.Drawing.Size(156, 23)
        Me.cmbH04.TabIndex = 105
        Me.ToolTip2.SetToolTip(Me.cmbH04, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH04.Visible = False
        '
        'cmbH05
        '
        Me.cmbH05.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH05.FormattingEnabled = True
        Me.cmbH05.Location = New System.Drawing.Point(370, 379)
        Me.cmbH05.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH05.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH05.Name = "cmbH05"
        Me.cmbH05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH05.Size = New System.Drawing.Size(156, 23)
        Me.cmbH05.TabIndex = 106
        Me.ToolTip2.SetToolTip(Me.cmbH05, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH05.Visible = False
        '
        'cmbH06
        '
        Me.cmbH06.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH06.FormattingEnabled = True
        Me.cmbH06.Location = New System.Drawing.Point(370, 442)
        Me.cmbH06.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH06.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH06.Name = "cmbH06"
        Me.cmbH06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH06.Size = New System.Drawing.Size(156, 23)
        Me.cmbH06.TabIndex = 107
        Me.ToolTip2.SetToolTip(Me.cmbH06, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH06.Visible = False
        '
        'cmbH07
        '
        Me.cmbH07.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH07.FormattingEnabled = True
        Me.cmbH07.Location = New System.Drawing.Point(370, 505)
        Me.cmbH07.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH07.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH07.Name = "cmbH07"
        Me.cmbH07.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH07.Size = New System.Drawing.Size(156, 23)
        Me.cmbH07.TabIndex = 108
        Me.ToolTip2.SetToolTip(Me.cmbH07, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH07.Visible = False
        '
        'cmbH08
        '
        Me.cmbH08.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH08.FormattingEnabled = True
        Me.cmbH08.Location = New System.Drawing.Point(370, 568)
        Me.cmbH08.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH08.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH08.Name = "cmbH08"
        Me.cmbH08.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH08.Size = New System.Drawing.Size(156, 23)
        Me.cmbH08.TabIndex = 109
        Me.ToolTip2.SetToolTip(Me.cmbH08, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH08.Visible = False
        '
        'cmbH09
        '
        Me.cmbH09.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH09.FormattingEnabled = True
        Me.cmbH09.Location = New System.Drawing.Point(370, 631)
        Me.cmbH09.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbH09.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbH09.Name = "cmbH09"
        Me.cmbH09.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbH09.Size = New System.Drawing.Size(156, 23)
        Me.cmbH09.TabIndex = 110
        Me.ToolTip2.SetToolTip(Me.cmbH09, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbH09.Visible = False
        '
        'cmbV09
        '
        Me.cmbV09.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV09.FormattingEnabled = True
        Me.cmbV09.Location = New System.Drawing.Point(674, 631)
        Me.cmbV09.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV09.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV09.Name = "cmbV09"
        Me.cmbV09.Size = New System.Drawing.Size(156, 23)
        Me.cmbV09.TabIndex = 119
        Me.ToolTip2.SetToolTip(Me.cmbV09, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV09.Visible = False
        '
        'cmbV08
        '
        Me.cmbV08.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV08.FormattingEnabled = True
        Me.cmbV08.Location = New System.Drawing.Point(674, 568)
        Me.cmbV08.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV08.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV08.Name = "cmbV08"
        Me.cmbV08.Size = New System.Drawing.Size(156, 23)
        Me.cmbV08.TabIndex = 118
        Me.ToolTip2.SetToolTip(Me.cmbV08, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV08.Visible = False
        '
        'cmbV07
        '
        Me.cmbV07.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV07.FormattingEnabled = True
        Me.cmbV07.Location = New System.Drawing.Point(674, 505)
        Me.cmbV07.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV07.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV07.Name = "cmbV07"
        Me.cmbV07.Size = New System.Drawing.Size(156, 23)
        Me.cmbV07.TabIndex = 117
        Me.ToolTip2.SetToolTip(Me.cmbV07, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV07.Visible = False
        '
        'cmbV06
        '
        Me.cmbV06.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV06.FormattingEnabled = True
        Me.cmbV06.Location = New System.Drawing.Point(674, 442)
        Me.cmbV06.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV06.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV06.Name = "cmbV06"
        Me.cmbV06.Size = New System.Drawing.Size(156, 23)
        Me.cmbV06.TabIndex = 116
        Me.ToolTip2.SetToolTip(Me.cmbV06, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV06.Visible = False
        '
        'cmbV05
        '
        Me.cmbV05.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV05.FormattingEnabled = True
        Me.cmbV05.Location = New System.Drawing.Point(674, 379)
        Me.cmbV05.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV05.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV05.Name = "cmbV05"
        Me.cmbV05.Size = New System.Drawing.Size(156, 23)
        Me.cmbV05.TabIndex = 115
        Me.ToolTip2.SetToolTip(Me.cmbV05, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV05.Visible = False
        '
        'cmbV04
        '
        Me.cmbV04.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV04.FormattingEnabled = True
        Me.cmbV04.Location = New System.Drawing.Point(674, 316)
        Me.cmbV04.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV04.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV04.Name = "cmbV04"
        Me.cmbV04.Size = New System.Drawing.Size(156, 23)
        Me.cmbV04.TabIndex = 114
        Me.ToolTip2.SetToolTip(Me.cmbV04, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV04.Visible = False
        '
        'cmbV03
        '
        Me.cmbV03.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV03.FormattingEnabled = True
        Me.cmbV03.Location = New System.Drawing.Point(674, 253)
        Me.cmbV03.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV03.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV03.Name = "cmbV03"
        Me.cmbV03.Size = New System.Drawing.Size(156, 23)
        Me.cmbV03.TabIndex = 113
        Me.ToolTip2.SetToolTip(Me.cmbV03, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV03.Visible = False
        '
        'cmbV02
        '
        Me.cmbV02.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV02.FormattingEnabled = True
        Me.cmbV02.Location = New System.Drawing.Point(674, 190)
        Me.cmbV02.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV02.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV02.Name = "cmbV02"
        Me.cmbV02.Size = New System.Drawing.Size(156, 23)
        Me.cmbV02.TabIndex = 112
        Me.ToolTip2.SetToolTip(Me.cmbV02, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV02.Visible = False
        '
        'cmbV01
        '
        Me.cmbV01.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbV01.FormattingEnabled = True
        Me.cmbV01.Location = New System.Drawing.Point(674, 127)
        Me.cmbV01.MaximumSize = New System.Drawing.Size(156, 0)
        Me.cmbV01.MinimumSize = New System.Drawing.Size(156, 0)
        Me.cmbV01.Name = "cmbV01"
        Me.cmbV01.Size = New System.Drawing.Size(156, 23)
        Me.cmbV01.TabIndex = 111
        Me.ToolTip2.SetToolTip(Me.cmbV01, "自動で割り付けられるシングルスNo. やダブルスNo. はそれぞれが選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "された時に各チーム毎に既に登記されている数から割り出さ" & _
                "れています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従って、プレイヤー名を修正する場合に重複してしまう事があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、直接キー入力でダブルスの登記を行う場合は、二人の名前の間に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "必ず ""/"" か ""／"" を記入して下さい。")
        Me.cmbV01.Visible = False
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(274, 400)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpDown4.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(40, 19)
        Me.NumericUpDown4.TabIndex = 120
        Me.NumericUpDown4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown4.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown4.Visible = False
        '
        'frmCombination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 683)
        Me.Controls.Add(Me.NumericUpDown4)
        Me.Controls.Add(Me.cmbV09)
        Me.Controls.Add(Me.cmbV08)
        Me.Controls.Add(Me.cmbV07)
        Me.Controls.Add(Me.cmbV06)
        Me.Controls.Add(Me.cmbV05)
        Me.Controls.Add(Me.cmbV04)
        Me.Controls.Add(Me.cmbV03)
        Me.Controls.Add(Me.cmbV02)
        Me.Controls.Add(Me.cmbV01)
        Me.Controls.Add(Me.cmbH09)
        Me.Controls.Add(Me.cmbH08)
        Me.Controls.Add(Me.cmbH07)
        Me.Controls.Add(Me.cmbH06)
        Me.Controls.Add(Me.cmbH05)
        Me.Controls.Add(Me.cmbH04)
        Me.Controls.Add(Me.cmbH03)
        Me.Controls.Add(Me.cmbH02)
        Me.Controls.Add(Me.cmbH01)
        Me.Controls.Add(Me.cmbVgroup)
        Me.Controls.Add(Me.cmbHgroup)
        Me.Controls.Add(Me.chkLeague)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkSingles)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnMatch)
        Me.Controls.Add(Me.M10_B)
        Me.Controls.Add(Me.M10_A)
        Me.Controls.Add(Me.M9_B)
        Me.Controls.Add(Me.M9_A)
        Me.Controls.Add(Me.M8_B)
        Me.Controls.Add(Me.M8_A)
        Me.Controls.Add(Me.M7_B)
        Me.Controls.Add(Me.M7_A)
        Me.Controls.Add(Me.M6_B)
        Me.Controls.Add(Me.M6_A)
        Me.Controls.Add(Me.M5_B)
        Me.Controls.Add(Me.M5_A)
        Me.Controls.Add(Me.M4_B)
        Me.Controls.Add(Me.M4_A)
        Me.Controls.Add(Me.M3_B)
        Me.Controls.Add(Me.M3_A)
        Me.Controls.Add(Me.M2_B)
        Me.Controls.Add(Me.M2_A)
        Me.Controls.Add(Me.M1_B)
        Me.Controls.Add(Me.M1_A)
        Me.Controls.Add(Me.lblM10)
        Me.Controls.Add(Me.lblM9)
        Me.Controls.Add(Me.lblM8)
        Me.Controls.Add(Me.lblM7)
        Me.Controls.Add(Me.lblM6)
        Me.Controls.Add(Me.lblM5)
        Me.Controls.Add(Me.lblM4)
        Me.Controls.Add(Me.lblM3)
        Me.Controls.Add(Me.lblM2)
        Me.Controls.Add(Me.lblM1)
        Me.Controls.Add(Me.Pair20)
        Me.Controls.Add(Me.Pair19)
        Me.Controls.Add(Me.Pair18)
        Me.Controls.Add(Me.Pair17)
        Me.Controls.Add(Me.Pair16)
        Me.Controls.Add(Me.Pair15)
        Me.Controls.Add(Me.Pair14)
        Me.Controls.Add(Me.Pair13)
        Me.Controls.Add(Me.Pair12)
        Me.Controls.Add(Me.Pair11)
        Me.Controls.Add(Me.Pair10)
        Me.Controls.Add(Me.Pair09)
        Me.Controls.Add(Me.Pair08)
        Me.Controls.Add(Me.Pair07)
        Me.Controls.Add(Me.Pair06)
        Me.Controls.Add(Me.Pair05)
        Me.Controls.Add(Me.Pair04)
        Me.Controls.Add(Me.Pair03)
        Me.Controls.Add(Me.Pair02)
        Me.Controls.Add(Me.Pair01)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblNo01)
        Me.Controls.Add(Me.CmbNo01)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(880, 720)
        Me.MinimumSize = New System.Drawing.Size(880, 250)
        Me.Name = "frmCombination"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Doubles Match"
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
