Partial Public Class frmMain
#Region "▽Designer"

    ' メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    ' Windows フォーム デザイナーを使用して変更できます。  
    ' コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.インポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.エクスポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.マッチアップToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.プレイヤーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.オプションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.エントリーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ライセンスキーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Calender = New System.Windows.Forms.ToolStripStatusLabel
        Me.Time = New System.Windows.Forms.ToolStripStatusLabel
        Me.Message = New System.Windows.Forms.ToolStripStatusLabel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimeD = New System.Windows.Forms.Label
        Me.Previous1_1 = New System.Windows.Forms.Label
        Me.Previous2_1 = New System.Windows.Forms.Label
        Me.Previous2_2 = New System.Windows.Forms.Label
        Me.Previous1_2 = New System.Windows.Forms.Label
        Me.Previous2_3 = New System.Windows.Forms.Label
        Me.Previous1_3 = New System.Windows.Forms.Label
        Me.Previous2_4 = New System.Windows.Forms.Label
        Me.Previous1_4 = New System.Windows.Forms.Label
        Me.btnSTART = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PLAYER1 = New System.Windows.Forms.Label
        Me.PLAYER2 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SetCount2 = New System.Windows.Forms.Label
        Me.SetCount1 = New System.Windows.Forms.Label
        Me.GameCount2 = New System.Windows.Forms.Label
        Me.GameCount1 = New System.Windows.Forms.Label
        Me.Points2 = New System.Windows.Forms.Label
        Me.Points1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.btnReStart = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.btnADD_T = New System.Windows.Forms.Button
        Me.btnADD_B = New System.Windows.Forms.Button
        Me.btnSUB = New System.Windows.Forms.Button
        Me.rdoSUB_N = New System.Windows.Forms.RadioButton
        Me.rdoSUB_T = New System.Windows.Forms.RadioButton
        Me.rdoSUB_B = New System.Windows.Forms.RadioButton
        Me.chkEC = New System.Windows.Forms.CheckBox
        Me.End_Time = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.T11 = New System.Windows.Forms.Label
        Me.T12 = New System.Windows.Forms.Label
        Me.T13 = New System.Windows.Forms.Label
        Me.T14 = New System.Windows.Forms.Label
        Me.T24 = New System.Windows.Forms.Label
        Me.T23 = New System.Windows.Forms.Label
        Me.T22 = New System.Windows.Forms.Label
        Me.T21 = New System.Windows.Forms.Label
        Me.T15 = New System.Windows.Forms.Label
        Me.T25 = New System.Windows.Forms.Label
        Me.chk2UP = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnTime1 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnTime2 = New System.Windows.Forms.Button
        Me.btnCode1 = New System.Windows.Forms.Button
        Me.btnCode2 = New System.Windows.Forms.Button
        Me.btnFault = New System.Windows.Forms.Button
        Me.btnLet = New System.Windows.Forms.Button
        Me.btnFcancel = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rdoWarm2 = New System.Windows.Forms.RadioButton
        Me.rdoWarm1 = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkTieBreak = New System.Windows.Forms.CheckBox
        Me.chkBackColor = New System.Windows.Forms.CheckBox
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.ToolMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1350, 26)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.インポートToolStripMenuItem, Me.エクスポートToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.FileMenuItem.Text = "ファイル(&F)"
        '
        'インポートToolStripMenuItem
        '
        Me.インポートToolStripMenuItem.Name = "インポートToolStripMenuItem"
        Me.インポートToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.インポートToolStripMenuItem.Text = "インポート(&I)"
        '
        'エクスポートToolStripMenuItem
        '
        Me.エクスポートToolStripMenuItem.Name = "エクスポートToolStripMenuItem"
        Me.エクスポートToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.エクスポートToolStripMenuItem.Text = "エクスポート(&E)"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.終了ToolStripMenuItem.Text = "終了(&X)"
        '
        'ToolMenuItem
        '
        Me.ToolMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.マッチアップToolStripMenuItem, Me.プレイヤーToolStripMenuItem, Me.エントリーToolStripMenuItem, Me.オプションToolStripMenuItem, Me.ライセンスキーToolStripMenuItem})
        Me.ToolMenuItem.Name = "ToolMenuItem"
        Me.ToolMenuItem.Size = New System.Drawing.Size(74, 22)
        Me.ToolMenuItem.Text = "ツール(&T)"
        '
        'マッチアップToolStripMenuItem
        '
        Me.マッチアップToolStripMenuItem.Name = "マッチアップToolStripMenuItem"
        Me.マッチアップToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.マッチアップToolStripMenuItem.Text = "マッチアップ(&M)"
        '
        'プレイヤーToolStripMenuItem
        '
        Me.プレイヤーToolStripMenuItem.Name = "プレイヤーToolStripMenuItem"
        Me.プレイヤーToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.プレイヤーToolStripMenuItem.Text = "プレイヤー(&P)"
        '
        'オプションToolStripMenuItem
        '
        Me.オプションToolStripMenuItem.Name = "オプションToolStripMenuItem"
        Me.オプションToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.オプションToolStripMenuItem.Text = "オプション(&O)"
        '
        'エントリーToolStripMenuItem
        '
        Me.エントリーToolStripMenuItem.Name = "エントリーToolStripMenuItem"
        Me.エントリーToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.エントリーToolStripMenuItem.Text = "エントリー(&R)"
        '
        'ライセンスキーToolStripMenuItem
        '
        Me.ライセンスキーToolStripMenuItem.Enabled = False
        Me.ライセンスキーToolStripMenuItem.Name = "ライセンスキーToolStripMenuItem"
        Me.ライセンスキーToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ライセンスキーToolStripMenuItem.Text = "ライセンスキー ..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Calender, Me.Time, Me.Message})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 704)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1350, 27)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Calender
        '
        Me.Calender.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.Calender.Name = "Calender"
        Me.Calender.Size = New System.Drawing.Size(63, 22)
        Me.Calender.Text = "Calender"
        '
        'Time
        '
        Me.Time.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.Time.Name = "Time"
        Me.Time.Size = New System.Drawing.Size(42, 22)
        Me.Time.Text = "Time"
        '
        'Message
        '
        Me.Message.Name = "Message"
        Me.Message.Size = New System.Drawing.Size(58, 22)
        Me.Message.Text = "Message"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TimeD
        '
        Me.TimeD.AutoSize = True
        Me.TimeD.BackColor = System.Drawing.SystemColors.Window
        Me.TimeD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TimeD.Font = New System.Drawing.Font("Microsoft Sans Serif", 54.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeD.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TimeD.Location = New System.Drawing.Point(119, 41)
        Me.TimeD.MaximumSize = New System.Drawing.Size(320, 90)
        Me.TimeD.MinimumSize = New System.Drawing.Size(320, 90)
        Me.TimeD.Name = "TimeD"
        Me.TimeD.Size = New System.Drawing.Size(320, 90)
        Me.TimeD.TabIndex = 10
        Me.TimeD.Text = "12:34:56"
        Me.TimeD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Previous1_1
        '
        Me.Previous1_1.AutoSize = True
        Me.Previous1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Previous1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous1_1.Location = New System.Drawing.Point(555, 345)
        Me.Previous1_1.MaximumSize = New System.Drawing.Size(110, 75)
        Me.Previous1_1.MinimumSize = New System.Drawing.Size(110, 75)
        Me.Previous1_1.Name = "Previous1_1"
        Me.Previous1_1.Size = New System.Drawing.Size(110, 75)
        Me.Previous1_1.TabIndex = 19
        Me.Previous1_1.Text = "00"
        Me.Previous1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Previous2_1
        '
        Me.Previous2_1.AutoSize = True
        Me.Previous2_1.BackColor = System.Drawing.SystemColors.Control
        Me.Previous2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous2_1.Location = New System.Drawing.Point(555, 426)
        Me.Previous2_1.MaximumSize = New System.Drawing.Size(110, 75)
        Me.Previous2_1.MinimumSize = New System.Drawing.Size(110, 75)
        Me.Previous2_1.Name = "Previous2_1"
        Me.Previous2_1.Size = New System.Drawing.Size(110, 75)
        Me.Previous2_1.TabIndex = 23
        Me.Previous2_1.Text = "00"
        Me.Previous2_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Previous2_2
        '
        Me.Previous2_2.AutoSize = True
        Me.Previous2_2.BackColor = System.Drawing.SystemColors.Control
        Me.Previous2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous2_2.Location = New System.Drawing.Point(673, 426)
        Me.Previous2_2.MaximumSize = New System.Drawing.Size(110, 75)
        Me.Previous2_2.MinimumSize = New System.Drawing.Size(110, 75)
        Me.Previous2_2.Name = "Previous2_2"
        Me.Previous2_2.Size = New System.Drawing.Size(110, 75)
        Me.Previous2_2.TabIndex = 24
        Me.Previous2_2.Text = "00"
        Me.Previous2_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Previous1_2
        '
        Me.Previous1_2.AutoSize = True
        Me.Previous1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Previous1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous1_2.Location = New System.Drawing.Point(673, 345)
        Me.Previous1_2.MaximumSize = New System.Drawing.Size(110, 75)
        Me.Previous1_2.MinimumSize = New System.Drawing.Size(110, 75)
        Me.Previous1_2.Name = "Previous1_2"
        Me.Previous1_2.Size = New System.Drawing.Size(110, 75)
        Me.Previous1_2.TabIndex = 20
        Me.Previous1_2.Text = "00"
        Me.Previous1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Previous2_3
        '
        Me.Previous2_3.AutoSize = True
        Me.Previous2_3.BackColor = System.Drawing.SystemColors.Control
        Me.Previous2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous2_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous2_3.Location = New System.Drawing.Point(791, 426)
        Me.Previous2_3.MaximumSize = New System.Drawing.Size(110, 75)
        Me.Previous2_3.MinimumSize = New System.Drawing.Size(110, 75)
        Me.Previous2_3.Name = "Previous2_3"
        Me.Previous2_3.Size = New System.Drawing.Size(110, 75)
        Me.Previous2_3.TabIndex = 25
        Me.Previous2_3.Text = "00"
        Me.Previous2_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Previous1_3
        '
        Me.Previous1_3.AutoSize = True
        Me.Previous1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Previous1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous1_3.Location = New System.Drawing.Point(791, 345)
        Me.Previous1_3.MaximumSize = New System.Drawing.Size(110, 75)
        Me.Previous1_3.MinimumSize = New System.Drawing.Size(110, 75)
        Me.Previous1_3.Name = "Previous1_3"
        Me.Previous1_3.Size = New System.Drawing.Size(110, 75)
        Me.Previous1_3.TabIndex = 21
        Me.Previous1_3.Text = "00"
        Me.Previous1_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Previous2_4
        '
        Me.Previous2_4.AutoSize = True
        Me.Previous2_4.BackColor = System.Drawing.SystemColors.Control
        Me.Previous2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous2_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous2_4.Location = New System.Drawing.Point(909, 426)
        Me.Previous2_4.MaximumSize = New System.Drawing.Size(110, 75)
        Me.Previous2_4.MinimumSize = New System.Drawing.Size(110, 75)
        Me.Previous2_4.Name = "Previous2_4"
        Me.Previous2_4.Size = New System.Drawing.Size(110, 75)
        Me.Previous2_4.TabIndex = 26
        Me.Previous2_4.Text = "00"
        Me.Previous2_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Previous1_4
        '
        Me.Previous1_4.AutoSize = True
        Me.Previous1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Previous1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous1_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous1_4.Location = New System.Drawing.Point(909, 345)
        Me.Previous1_4.MaximumSize = New System.Drawing.Size(110, 75)
        Me.Previous1_4.MinimumSize = New System.Drawing.Size(110, 75)
        Me.Previous1_4.Name = "Previous1_4"
        Me.Previous1_4.Size = New System.Drawing.Size(110, 75)
        Me.Previous1_4.TabIndex = 22
        Me.Previous1_4.Text = "00"
        Me.Previous1_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSTART
        '
        Me.btnSTART.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSTART.Location = New System.Drawing.Point(18, 40)
        Me.btnSTART.MaximumSize = New System.Drawing.Size(82, 40)
        Me.btnSTART.MinimumSize = New System.Drawing.Size(82, 40)
        Me.btnSTART.Name = "btnSTART"
        Me.btnSTART.Size = New System.Drawing.Size(82, 40)
        Me.btnSTART.TabIndex = 6
        Me.btnSTART.Text = "START"
        Me.ToolTip1.SetToolTip(Me.btnSTART, "Enter")
        Me.btnSTART.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(740, 323)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 19)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Previous Sets"
        '
        'PLAYER1
        '
        Me.PLAYER1.AutoSize = True
        Me.PLAYER1.BackColor = System.Drawing.SystemColors.Window
        Me.PLAYER1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PLAYER1.Font = New System.Drawing.Font("Times New Roman", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PLAYER1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PLAYER1.Location = New System.Drawing.Point(21, 161)
        Me.PLAYER1.MaximumSize = New System.Drawing.Size(575, 150)
        Me.PLAYER1.MinimumSize = New System.Drawing.Size(575, 150)
        Me.PLAYER1.Name = "PLAYER1"
        Me.PLAYER1.Size = New System.Drawing.Size(575, 150)
        Me.PLAYER1.TabIndex = 11
        Me.PLAYER1.Text = "R. FEDERER"
        Me.PLAYER1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.PLAYER1, "PLUS")
        '
        'PLAYER2
        '
        Me.PLAYER2.AutoSize = True
        Me.PLAYER2.BackColor = System.Drawing.SystemColors.Window
        Me.PLAYER2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PLAYER2.Font = New System.Drawing.Font("HG明朝B", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PLAYER2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PLAYER2.Location = New System.Drawing.Point(21, 518)
        Me.PLAYER2.MaximumSize = New System.Drawing.Size(575, 150)
        Me.PLAYER2.MinimumSize = New System.Drawing.Size(575, 150)
        Me.PLAYER2.Name = "PLAYER2"
        Me.PLAYER2.Size = New System.Drawing.Size(575, 150)
        Me.PLAYER2.TabIndex = 12
        Me.PLAYER2.Text = "山田太郎" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "山田花子"
        Me.PLAYER2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.PLAYER2, "PLUS")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(62, 392)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 36)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Versus"
        Me.ToolTip1.SetToolTip(Me.Label2, "Tool-Player Reset")
        '
        'SetCount2
        '
        Me.SetCount2.AutoSize = True
        Me.SetCount2.BackColor = System.Drawing.SystemColors.Control
        Me.SetCount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SetCount2.Font = New System.Drawing.Font("Microsoft Sans Serif", 93.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetCount2.Location = New System.Drawing.Point(610, 518)
        Me.SetCount2.MaximumSize = New System.Drawing.Size(200, 150)
        Me.SetCount2.MinimumSize = New System.Drawing.Size(200, 150)
        Me.SetCount2.Name = "SetCount2"
        Me.SetCount2.Size = New System.Drawing.Size(200, 150)
        Me.SetCount2.TabIndex = 16
        Me.SetCount2.Text = "00"
        Me.SetCount2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetCount1
        '
        Me.SetCount1.AutoSize = True
        Me.SetCount1.BackColor = System.Drawing.SystemColors.Control
        Me.SetCount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SetCount1.Font = New System.Drawing.Font("Microsoft Sans Serif", 93.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetCount1.Location = New System.Drawing.Point(610, 161)
        Me.SetCount1.MaximumSize = New System.Drawing.Size(200, 150)
        Me.SetCount1.MinimumSize = New System.Drawing.Size(200, 150)
        Me.SetCount1.Name = "SetCount1"
        Me.SetCount1.Size = New System.Drawing.Size(200, 150)
        Me.SetCount1.TabIndex = 13
        Me.SetCount1.Text = "00"
        Me.SetCount1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GameCount2
        '
        Me.GameCount2.AutoSize = True
        Me.GameCount2.BackColor = System.Drawing.SystemColors.Control
        Me.GameCount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GameCount2.Font = New System.Drawing.Font("Microsoft Sans Serif", 93.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GameCount2.Location = New System.Drawing.Point(819, 518)
        Me.GameCount2.MaximumSize = New System.Drawing.Size(200, 150)
        Me.GameCount2.MinimumSize = New System.Drawing.Size(200, 150)
        Me.GameCount2.Name = "GameCount2"
        Me.GameCount2.Size = New System.Drawing.Size(200, 150)
        Me.GameCount2.TabIndex = 17
        Me.GameCount2.Text = "00"
        Me.GameCount2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GameCount1
        '
        Me.GameCount1.AutoSize = True
        Me.GameCount1.BackColor = System.Drawing.SystemColors.Control
        Me.GameCount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GameCount1.Font = New System.Drawing.Font("Microsoft Sans Serif", 93.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GameCount1.Location = New System.Drawing.Point(821, 161)
        Me.GameCount1.MaximumSize = New System.Drawing.Size(200, 150)
        Me.GameCount1.MinimumSize = New System.Drawing.Size(200, 150)
        Me.GameCount1.Name = "GameCount1"
        Me.GameCount1.Size = New System.Drawing.Size(200, 150)
        Me.GameCount1.TabIndex = 14
        Me.GameCount1.Text = "00"
        Me.GameCount1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Points2
        '
        Me.Points2.AutoSize = True
        Me.Points2.BackColor = System.Drawing.SystemColors.Control
        Me.Points2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Points2.Font = New System.Drawing.Font("Microsoft Sans Serif", 138.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Points2.Location = New System.Drawing.Point(1033, 448)
        Me.Points2.MaximumSize = New System.Drawing.Size(298, 220)
        Me.Points2.MinimumSize = New System.Drawing.Size(298, 220)
        Me.Points2.Name = "Points2"
        Me.Points2.Size = New System.Drawing.Size(298, 220)
        Me.Points2.TabIndex = 18
        Me.Points2.Text = "0"
        Me.Points2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Points2, "MINUS")
        '
        'Points1
        '
        Me.Points1.AutoSize = True
        Me.Points1.BackColor = System.Drawing.SystemColors.Control
        Me.Points1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Points1.Font = New System.Drawing.Font("Microsoft Sans Serif", 138.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Points1.Location = New System.Drawing.Point(1034, 161)
        Me.Points1.MaximumSize = New System.Drawing.Size(200, 150)
        Me.Points1.MinimumSize = New System.Drawing.Size(298, 220)
        Me.Points1.Name = "Points1"
        Me.Points1.Size = New System.Drawing.Size(298, 220)
        Me.Points1.TabIndex = 15
        Me.Points1.Text = "0"
        Me.Points1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Points1, "MINUS")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(688, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 19)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Sets"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(894, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 19)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Games"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1157, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 19)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Points"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(209, 410)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 64)
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "LEFT PLUS (F1-F2)")
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(209, 347)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(128, 64)
        Me.PictureBox2.TabIndex = 30
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "LEFT PLUS (F1-F2)")
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(335, 347)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(128, 64)
        Me.PictureBox3.TabIndex = 31
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "RIGHT PLUS (F11-F12)")
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(335, 410)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(128, 64)
        Me.PictureBox4.TabIndex = 32
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "RIGHT PLUS (F11-F12)")
        '
        'btnReStart
        '
        Me.btnReStart.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReStart.Location = New System.Drawing.Point(18, 92)
        Me.btnReStart.MaximumSize = New System.Drawing.Size(82, 40)
        Me.btnReStart.MinimumSize = New System.Drawing.Size(82, 40)
        Me.btnReStart.Name = "btnReStart"
        Me.btnReStart.Size = New System.Drawing.Size(82, 40)
        Me.btnReStart.TabIndex = 7
        Me.btnReStart.Text = "WARMup"
        Me.ToolTip1.SetToolTip(Me.btnReStart, "Warm up Time")
        Me.btnReStart.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1157, 673)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 19)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Points"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(896, 673)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 19)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Games"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(690, 673)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 19)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Sets"
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(326, 491)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(17, 9)
        Me.PictureBox5.TabIndex = 37
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Score Save")
        '
        'btnADD_T
        '
        Me.btnADD_T.Enabled = False
        Me.btnADD_T.Font = New System.Drawing.Font("Times New Roman", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnADD_T.Location = New System.Drawing.Point(740, 39)
        Me.btnADD_T.Name = "btnADD_T"
        Me.btnADD_T.Size = New System.Drawing.Size(180, 77)
        Me.btnADD_T.TabIndex = 4
        Me.btnADD_T.Text = "PLAYER-A (TOP)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ADDITION"
        Me.ToolTip1.SetToolTip(Me.btnADD_T, "PLUS")
        Me.btnADD_T.UseVisualStyleBackColor = True
        '
        'btnADD_B
        '
        Me.btnADD_B.Enabled = False
        Me.btnADD_B.Font = New System.Drawing.Font("Times New Roman", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnADD_B.Location = New System.Drawing.Point(1150, 38)
        Me.btnADD_B.Name = "btnADD_B"
        Me.btnADD_B.Size = New System.Drawing.Size(180, 78)
        Me.btnADD_B.TabIndex = 5
        Me.btnADD_B.Text = "PLAYER-B (BTM)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ADDITION"
        Me.ToolTip1.SetToolTip(Me.btnADD_B, "PLUS")
        Me.btnADD_B.UseVisualStyleBackColor = True
        '
        'btnSUB
        '
        Me.btnSUB.Enabled = False
        Me.btnSUB.Font = New System.Drawing.Font("Times New Roman", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSUB.Location = New System.Drawing.Point(968, 72)
        Me.btnSUB.Name = "btnSUB"
        Me.btnSUB.Size = New System.Drawing.Size(134, 44)
        Me.btnSUB.TabIndex = 3
        Me.btnSUB.Text = "SUBTRACTION"
        Me.ToolTip1.SetToolTip(Me.btnSUB, "LEFT/RIGHT MINUS (F5/F8)")
        Me.btnSUB.UseVisualStyleBackColor = True
        '
        'rdoSUB_N
        '
        Me.rdoSUB_N.AutoSize = True
        Me.rdoSUB_N.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoSUB_N.Checked = True
        Me.rdoSUB_N.Enabled = False
        Me.rdoSUB_N.Location = New System.Drawing.Point(1026, 45)
        Me.rdoSUB_N.Name = "rdoSUB_N"
        Me.rdoSUB_N.Size = New System.Drawing.Size(14, 13)
        Me.rdoSUB_N.TabIndex = 0
        Me.rdoSUB_N.TabStop = True
        Me.rdoSUB_N.UseVisualStyleBackColor = True
        '
        'rdoSUB_T
        '
        Me.rdoSUB_T.AutoSize = True
        Me.rdoSUB_T.Enabled = False
        Me.rdoSUB_T.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoSUB_T.Location = New System.Drawing.Point(968, 41)
        Me.rdoSUB_T.Name = "rdoSUB_T"
        Me.rdoSUB_T.Size = New System.Drawing.Size(49, 19)
        Me.rdoSUB_T.TabIndex = 1
        Me.rdoSUB_T.Text = "TOP"
        Me.rdoSUB_T.UseVisualStyleBackColor = True
        '
        'rdoSUB_B
        '
        Me.rdoSUB_B.AutoSize = True
        Me.rdoSUB_B.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoSUB_B.Enabled = False
        Me.rdoSUB_B.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoSUB_B.Location = New System.Drawing.Point(1049, 41)
        Me.rdoSUB_B.Name = "rdoSUB_B"
        Me.rdoSUB_B.Size = New System.Drawing.Size(53, 19)
        Me.rdoSUB_B.TabIndex = 2
        Me.rdoSUB_B.Text = "BTM"
        Me.rdoSUB_B.UseVisualStyleBackColor = True
        '
        'chkEC
        '
        Me.chkEC.AutoSize = True
        Me.chkEC.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEC.Location = New System.Drawing.Point(462, 39)
        Me.chkEC.Name = "chkEC"
        Me.chkEC.Size = New System.Drawing.Size(250, 19)
        Me.chkEC.TabIndex = 38
        Me.chkEC.Text = "COUNT for END-CHANGE or SET-BREAK"
        Me.chkEC.UseVisualStyleBackColor = True
        '
        'End_Time
        '
        Me.End_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.End_Time.Enabled = False
        Me.End_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.End_Time.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.End_Time.Location = New System.Drawing.Point(462, 92)
        Me.End_Time.MaximumSize = New System.Drawing.Size(100, 39)
        Me.End_Time.MinimumSize = New System.Drawing.Size(100, 39)
        Me.End_Time.Name = "End_Time"
        Me.End_Time.Size = New System.Drawing.Size(100, 39)
        Me.End_Time.TabIndex = 39
        Me.End_Time.Text = "00:00"
        Me.End_Time.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown1.Enabled = False
        Me.NumericUpDown1.Font = New System.Drawing.Font("MS Reference Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(611, 66)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(50, 27)
        Me.NumericUpDown1.TabIndex = 40
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(663, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 19)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "sec"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(663, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 19)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "sec"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown2.Enabled = False
        Me.NumericUpDown2.Font = New System.Drawing.Font("MS Reference Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown2.Location = New System.Drawing.Point(611, 105)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(50, 27)
        Me.NumericUpDown2.TabIndex = 42
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(575, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 15)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "SET"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(575, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 15)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "END"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(1129, 405)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 19)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Deuce : 9 times"
        Me.Label13.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.Font = New System.Drawing.Font("MeiryoKe_UIGothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(207, 354)
        Me.ListBox1.MaximumSize = New System.Drawing.Size(254, 112)
        Me.ListBox1.MinimumSize = New System.Drawing.Size(254, 112)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.Size = New System.Drawing.Size(254, 112)
        Me.ListBox1.TabIndex = 47
        Me.ListBox1.TabStop = False
        Me.ListBox1.Visible = False
        '
        'T11
        '
        Me.T11.AutoSize = True
        Me.T11.BackColor = System.Drawing.SystemColors.Window
        Me.T11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T11.Location = New System.Drawing.Point(642, 348)
        Me.T11.MinimumSize = New System.Drawing.Size(22, 16)
        Me.T11.Name = "T11"
        Me.T11.Size = New System.Drawing.Size(22, 16)
        Me.T11.TabIndex = 48
        Me.T11.Text = "00"
        Me.T11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T11.Visible = False
        '
        'T12
        '
        Me.T12.AutoSize = True
        Me.T12.BackColor = System.Drawing.SystemColors.Window
        Me.T12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T12.Location = New System.Drawing.Point(760, 348)
        Me.T12.MinimumSize = New System.Drawing.Size(22, 16)
        Me.T12.Name = "T12"
        Me.T12.Size = New System.Drawing.Size(22, 16)
        Me.T12.TabIndex = 49
        Me.T12.Text = "00"
        Me.T12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T12.Visible = False
        '
        'T13
        '
        Me.T13.AutoSize = True
        Me.T13.BackColor = System.Drawing.SystemColors.Window
        Me.T13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T13.Location = New System.Drawing.Point(878, 348)
        Me.T13.MinimumSize = New System.Drawing.Size(22, 16)
        Me.T13.Name = "T13"
        Me.T13.Size = New System.Drawing.Size(22, 16)
        Me.T13.TabIndex = 50
        Me.T13.Text = "00"
        Me.T13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T13.Visible = False
        '
        'T14
        '
        Me.T14.AutoSize = True
        Me.T14.BackColor = System.Drawing.SystemColors.Window
        Me.T14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T14.Location = New System.Drawing.Point(996, 348)
        Me.T14.MinimumSize = New System.Drawing.Size(22, 16)
        Me.T14.Name = "T14"
        Me.T14.Size = New System.Drawing.Size(22, 16)
        Me.T14.TabIndex = 51
        Me.T14.Text = "00"
        Me.T14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T14.Visible = False
        '
        'T24
        '
        Me.T24.AutoSize = True
        Me.T24.BackColor = System.Drawing.SystemColors.Window
        Me.T24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T24.Location = New System.Drawing.Point(996, 429)
        Me.T24.MinimumSize = New System.Drawing.Size(22, 16)
        Me.T24.Name = "T24"
        Me.T24.Size = New System.Drawing.Size(22, 16)
        Me.T24.TabIndex = 55
        Me.T24.Text = "00"
        Me.T24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T24.Visible = False
        '
        'T23
        '
        Me.T23.AutoSize = True
        Me.T23.BackColor = System.Drawing.SystemColors.Window
        Me.T23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T23.Location = New System.Drawing.Point(878, 429)
        Me.T23.MinimumSize = New System.Drawing.Size(22, 16)
        Me.T23.Name = "T23"
        Me.T23.Size = New System.Drawing.Size(22, 16)
        Me.T23.TabIndex = 54
        Me.T23.Text = "00"
        Me.T23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T23.Visible = False
        '
        'T22
        '
        Me.T22.AutoSize = True
        Me.T22.BackColor = System.Drawing.SystemColors.Window
        Me.T22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T22.Location = New System.Drawing.Point(760, 429)
        Me.T22.MinimumSize = New System.Drawing.Size(22, 16)
        Me.T22.Name = "T22"
        Me.T22.Size = New System.Drawing.Size(22, 16)
        Me.T22.TabIndex = 53
        Me.T22.Text = "00"
        Me.T22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T22.Visible = False
        '
        'T21
        '
        Me.T21.AutoSize = True
        Me.T21.BackColor = System.Drawing.SystemColors.Window
        Me.T21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T21.Location = New System.Drawing.Point(642, 429)
        Me.T21.MinimumSize = New System.Drawing.Size(22, 16)
        Me.T21.Name = "T21"
        Me.T21.Size = New System.Drawing.Size(22, 16)
        Me.T21.TabIndex = 52
        Me.T21.Text = "00"
        Me.T21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T21.Visible = False
        '
        'T15
        '
        Me.T15.AutoSize = True
        Me.T15.BackColor = System.Drawing.SystemColors.Window
        Me.T15.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T15.Location = New System.Drawing.Point(976, 164)
        Me.T15.MinimumSize = New System.Drawing.Size(43, 33)
        Me.T15.Name = "T15"
        Me.T15.Size = New System.Drawing.Size(44, 33)
        Me.T15.TabIndex = 56
        Me.T15.Text = "00"
        Me.T15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T15.Visible = False
        '
        'T25
        '
        Me.T25.AutoSize = True
        Me.T25.BackColor = System.Drawing.SystemColors.Window
        Me.T25.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T25.Location = New System.Drawing.Point(974, 521)
        Me.T25.MinimumSize = New System.Drawing.Size(43, 33)
        Me.T25.Name = "T25"
        Me.T25.Size = New System.Drawing.Size(44, 33)
        Me.T25.TabIndex = 57
        Me.T25.Text = "00"
        Me.T25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.T25.Visible = False
        '
        'chk2UP
        '
        Me.chk2UP.AutoSize = True
        Me.chk2UP.Checked = True
        Me.chk2UP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2UP.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2UP.Location = New System.Drawing.Point(462, 66)
        Me.chk2UP.Name = "chk2UP"
        Me.chk2UP.Size = New System.Drawing.Size(51, 19)
        Me.chk2UP.TabIndex = 58
        Me.chk2UP.Text = "2 UP"
        Me.chk2UP.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(491, 137)
        Me.Label14.MaximumSize = New System.Drawing.Size(43, 17)
        Me.Label14.MinimumSize = New System.Drawing.Size(43, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 17)
        Me.Label14.TabIndex = 59
        Me.Label14.Text = "First"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnTime1
        '
        Me.btnTime1.AutoSize = True
        Me.btnTime1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTime1.Location = New System.Drawing.Point(75, 310)
        Me.btnTime1.Name = "btnTime1"
        Me.btnTime1.Size = New System.Drawing.Size(50, 25)
        Me.btnTime1.TabIndex = 60
        Me.btnTime1.Text = "Time"
        Me.btnTime1.UseVisualStyleBackColor = True
        Me.btnTime1.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(18, 315)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 15)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "Violation"
        Me.Label15.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(18, 498)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 15)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "Violation"
        Me.Label16.Visible = False
        '
        'btnTime2
        '
        Me.btnTime2.AutoSize = True
        Me.btnTime2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTime2.Location = New System.Drawing.Point(75, 493)
        Me.btnTime2.Name = "btnTime2"
        Me.btnTime2.Size = New System.Drawing.Size(50, 25)
        Me.btnTime2.TabIndex = 63
        Me.btnTime2.Text = "Time"
        Me.btnTime2.UseVisualStyleBackColor = True
        Me.btnTime2.Visible = False
        '
        'btnCode1
        '
        Me.btnCode1.AutoSize = True
        Me.btnCode1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCode1.Location = New System.Drawing.Point(132, 310)
        Me.btnCode1.Name = "btnCode1"
        Me.btnCode1.Size = New System.Drawing.Size(50, 25)
        Me.btnCode1.TabIndex = 64
        Me.btnCode1.Text = "Code"
        Me.btnCode1.UseVisualStyleBackColor = True
        Me.btnCode1.Visible = False
        '
        'btnCode2
        '
        Me.btnCode2.AutoSize = True
        Me.btnCode2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCode2.Location = New System.Drawing.Point(132, 493)
        Me.btnCode2.Name = "btnCode2"
        Me.btnCode2.Size = New System.Drawing.Size(50, 25)
        Me.btnCode2.TabIndex = 65
        Me.btnCode2.Text = "Code"
        Me.btnCode2.UseVisualStyleBackColor = True
        Me.btnCode2.Visible = False
        '
        'btnFault
        '
        Me.btnFault.AutoSize = True
        Me.btnFault.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFault.Location = New System.Drawing.Point(578, 66)
        Me.btnFault.MaximumSize = New System.Drawing.Size(114, 36)
        Me.btnFault.MinimumSize = New System.Drawing.Size(114, 36)
        Me.btnFault.Name = "btnFault"
        Me.btnFault.Size = New System.Drawing.Size(114, 36)
        Me.btnFault.TabIndex = 67
        Me.btnFault.Text = "Fault (Serve)"
        Me.ToolTip1.SetToolTip(Me.btnFault, "Delete")
        Me.btnFault.UseVisualStyleBackColor = True
        Me.btnFault.Visible = False
        '
        'btnLet
        '
        Me.btnLet.AutoSize = True
        Me.btnLet.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLet.Location = New System.Drawing.Point(462, 66)
        Me.btnLet.MaximumSize = New System.Drawing.Size(100, 22)
        Me.btnLet.MinimumSize = New System.Drawing.Size(100, 22)
        Me.btnLet.Name = "btnLet"
        Me.btnLet.Size = New System.Drawing.Size(100, 22)
        Me.btnLet.TabIndex = 66
        Me.btnLet.Text = "Let (Serve)"
        Me.ToolTip1.SetToolTip(Me.btnLet, "Escape")
        Me.btnLet.UseVisualStyleBackColor = True
        Me.btnLet.Visible = False
        '
        'btnFcancel
        '
        Me.btnFcancel.AutoSize = True
        Me.btnFcancel.Enabled = False
        Me.btnFcancel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFcancel.Location = New System.Drawing.Point(578, 105)
        Me.btnFcancel.Name = "btnFcancel"
        Me.btnFcancel.Size = New System.Drawing.Size(114, 27)
        Me.btnFcancel.TabIndex = 68
        Me.btnFcancel.Text = "Cancel (Fault)"
        Me.ToolTip1.SetToolTip(Me.btnFcancel, "BackSpace")
        Me.btnFcancel.UseVisualStyleBackColor = True
        Me.btnFcancel.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(1034, 161)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox1.TabIndex = 69
        Me.ComboBox1.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(1034, 448)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox2.TabIndex = 70
        Me.ComboBox2.Visible = False
        '
        'rdoWarm2
        '
        Me.rdoWarm2.AutoSize = True
        Me.rdoWarm2.Location = New System.Drawing.Point(84, 3)
        Me.rdoWarm2.Name = "rdoWarm2"
        Me.rdoWarm2.Size = New System.Drawing.Size(75, 16)
        Me.rdoWarm2.TabIndex = 73
        Me.rdoWarm2.Text = "10minutes"
        Me.rdoWarm2.UseVisualStyleBackColor = True
        '
        'rdoWarm1
        '
        Me.rdoWarm1.AutoSize = True
        Me.rdoWarm1.Checked = True
        Me.rdoWarm1.Location = New System.Drawing.Point(5, 3)
        Me.rdoWarm1.Name = "rdoWarm1"
        Me.rdoWarm1.Size = New System.Drawing.Size(69, 16)
        Me.rdoWarm1.TabIndex = 72
        Me.rdoWarm1.TabStop = True
        Me.rdoWarm1.Text = "5minutes"
        Me.rdoWarm1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoWarm1)
        Me.Panel1.Controls.Add(Me.rdoWarm2)
        Me.Panel1.Location = New System.Drawing.Point(18, 134)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(164, 23)
        Me.Panel1.TabIndex = 75
        '
        'chkTieBreak
        '
        Me.chkTieBreak.AutoSize = True
        Me.chkTieBreak.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTieBreak.Location = New System.Drawing.Point(106, 137)
        Me.chkTieBreak.Name = "chkTieBreak"
        Me.chkTieBreak.Size = New System.Drawing.Size(73, 19)
        Me.chkTieBreak.TabIndex = 77
        Me.chkTieBreak.Text = "Tie Break"
        Me.chkTieBreak.UseVisualStyleBackColor = True
        Me.chkTieBreak.Visible = False
        '
        'chkBackColor
        '
        Me.chkBackColor.AutoSize = True
        Me.chkBackColor.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBackColor.Location = New System.Drawing.Point(23, 137)
        Me.chkBackColor.Name = "chkBackColor"
        Me.chkBackColor.Size = New System.Drawing.Size(80, 19)
        Me.chkBackColor.TabIndex = 76
        Me.chkBackColor.Text = "Back Color"
        Me.chkBackColor.UseVisualStyleBackColor = True
        Me.chkBackColor.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 731)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkTieBreak)
        Me.Controls.Add(Me.chkBackColor)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.btnFcancel)
        Me.Controls.Add(Me.btnFault)
        Me.Controls.Add(Me.btnLet)
        Me.Controls.Add(Me.btnCode2)
        Me.Controls.Add(Me.btnCode1)
        Me.Controls.Add(Me.PLAYER2)
        Me.Controls.Add(Me.PLAYER1)
        Me.Controls.Add(Me.btnTime2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnTime1)
        Me.Controls.Add(Me.End_Time)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.chk2UP)
        Me.Controls.Add(Me.T25)
        Me.Controls.Add(Me.T15)
        Me.Controls.Add(Me.T24)
        Me.Controls.Add(Me.T23)
        Me.Controls.Add(Me.T22)
        Me.Controls.Add(Me.T21)
        Me.Controls.Add(Me.T14)
        Me.Controls.Add(Me.T13)
        Me.Controls.Add(Me.T12)
        Me.Controls.Add(Me.T11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.chkEC)
        Me.Controls.Add(Me.rdoSUB_B)
        Me.Controls.Add(Me.rdoSUB_T)
        Me.Controls.Add(Me.rdoSUB_N)
        Me.Controls.Add(Me.btnSUB)
        Me.Controls.Add(Me.btnADD_B)
        Me.Controls.Add(Me.btnADD_T)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnReStart)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Points2)
        Me.Controls.Add(Me.Points1)
        Me.Controls.Add(Me.GameCount2)
        Me.Controls.Add(Me.GameCount1)
        Me.Controls.Add(Me.SetCount2)
        Me.Controls.Add(Me.SetCount1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSTART)
        Me.Controls.Add(Me.Previous2_4)
        Me.Controls.Add(Me.Previous1_4)
        Me.Controls.Add(Me.Previous2_3)
        Me.Controls.Add(Me.Previous1_3)
        Me.Controls.Add(Me.Previous2_2)
        Me.Controls.Add(Me.Previous1_2)
        Me.Controls.Add(Me.Previous2_1)
        Me.Controls.Add(Me.Previous1_1)
        Me.Controls.Add(Me.TimeD)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ListBox1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1364, 720)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SCORE BOARD"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
