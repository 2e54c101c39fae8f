' Runs at start-up to read OS details through WMI, choose a per-OS data folder (License), and
' check the license marker files in that folder to set LicenseKey. LicenseKey then decides whether
' loading continues, whether export is offered, and whether a stopped match can be resumed on
' import. License state is kept in cf.ini (an "SB = <time>" line), SC\st.txt (the SC folder
' creation time) and SC\lc.txt (the key), and the key is compared with one frmLicense derives from
' machine data. On close in export mode a STOP record holding the full score state is appended.
' The import handler loads a file into ListBox1 and either resumes from that record or replays it
' as a simulation, returning to setup through GoSetting on cancel or error.
Imports System.Management
Imports System.IO
Partial Public Class frmMain
    Private Sub SysInfoGet(ByVal container As Control)
        ' Any WMI or conversion error jumps to InfoErr, which fills fallback values and resumes at
        ' InfoNext, so the folder choice and version lookup below still run.
        On Error GoTo InfoErr
        Dim cQuery As New ManagementClass("Win32_OperatingSystem")
        Dim objMOC As ManagementObjectCollection = cQuery.GetInstances
        ' Resetting to empty strings means the Contains checks at InfoNext work on strings rather
        ' than Nothing even if the query returns no instance.
        sysInfo.caption = "" '格納文字列初期化 製品名
        sysInfo.version = "" 'バージョン
        sysInfo.csdVers = "" 'サービスパック
        sysInfo.tvmSize = "" '物理メモリ
        sysInfo.fpmSize = "" '利用可能メモリ
        sysInfo.comname = My.Computer.Name
        Dim objMO As ManagementObject
        ' Each instance overwrites every field, so if several were returned the last one processed
        ' would win.
        For Each objMO In objMOC
            sysInfo.caption = objMO.Item("caption").ToString '製品名取得
            sysInfo.version = objMO.Item("Version").ToString 'バージョン取得
            ' When CSDVersion is null, Item returns Nothing and ToString raises an error, so
            ' InfoErr replaces the caption already read with the fallback text.
            sysInfo.csdVers = objMO.Item("CSDVersion").ToString 'サービスパック
            sysInfo.tvmSize = objMO.Item("TotalVisibleMemorySize").ToString '物理メモリ
            sysInfo.fpmSize = objMO.Item("FreePhysicalMemory").ToString '利用可能メモリ
        Next
InfoNext:
        ' The branches are tested in order and each one sets the same 54-point font; only License
        ' differs. Example: "Microsoft Windows 10 Pro" contains none of "7", "8", "Vista", "XP" or
        ' "2000", so it falls to Else and gets the ProgramData path.
        If sysInfo.caption.Contains("7") = True _
        Or sysInfo.caption.Contains("8") = True Then
            TimeD.Font = New Font("Microsoft Sans Serif", 54)
            License = "C:\ProgramData\Adobe"
        ElseIf sysInfo.caption.Contains("Vista") = True Then
            TimeD.Font = New Font("Microsoft Sans Serif", 54)
            License = "C:\ProgramData\Adobe"
        ElseIf sysInfo.caption.Contains("XP") = True Then
            TimeD.Font = New Font("Microsoft Sans Serif", 54)
            License = "C:\Documents and Settings\All Users\Application Data\Adobe"
        ElseIf sysInfo.caption.Contains("2000") = True Then
            TimeD.Font = New Font("Microsoft Sans Serif", 54)
            License = "C:\Documents and Settings\All Users\Application Data\Adobe"
        Else
            TimeD.Font = New Font("Microsoft Sans Serif", 54)
            License = "C:\ProgramData\Adobe"
        End If
        ' Version info of the running executable, read from the assembly's file location.
        InfoSelfFile = FileVersionInfo.GetVersionInfo( _
            Reflection.Assembly.GetExecutingAssembly.Location())
        SysCaption = sysInfo.caption
        Exit Sub
InfoErr:
        ' This fallback caption contains "7", so after Resume the first branch chooses the
        ' ProgramData path.
        sysInfo.caption = "Windows 7 Professional"
        sysInfo.version = ""
        sysInfo.csdVers = ""
        sysInfo.tvmSize = ""
        sysInfo.fpmSize = ""
        Resume InfoNext
    End Sub

    '**************************************************************
    '*　ライセンス情報保存ファイル作成サブルーチン
    '*
    '*　通常、LicenseNumber　に文字列が入っている場合のみ上記２つのファイル
    '*   に適宜書き込みを行うが、初期状態でこのサ　ブルーチンを呼ばない場合は
    '*   文字列を空で定義しておけば良い。
    '*
    '*   上記関数は、ライセンスキーの認証に成功した場合、取得し、実行する。
    '**************************************************************
    Public Sub creatLicenseFile(Optional ByVal LicenseNumber As String = "")

        ' With no argument (empty string) the initial marker files are created; any other value is
        ' treated as a key and written to lc.txt.
        Select Case LicenseNumber
            Case ""
                ' CreateDirectory leaves an existing folder alone, so an SC folder made on an
                ' earlier run keeps its original creation time, and that time is what gets
                ' recorded below.
                Directory.CreateDirectory(License & "\SC") _
                                                             'ライセンスフォルダ作成
                '*************************************************************************
                Dim stw1 As StreamWriter = _
                    New StreamWriter(License & "\cf.ini", True, System.Text.Encoding.Default)
                ' cf.ini is opened for append, so each call adds another "SB = <time>" line;
                ' License_Check only looks as far as the first line containing "SB".
                stw1.WriteLine("SB = " & Directory.GetCreationTime(License & "\SC")) _
                                                             '上記フォルダ作成日時
                stw1.Close()
                ' SetAttributes replaces all existing attributes with Hidden alone.
                File.SetAttributes(License & "\cf.ini", FileAttributes.Hidden) _
                                                            '属性をhiddenに変更
                '*************************************************************************
                Dim stw2 As StreamWriter = _
                    New StreamWriter(License & "\SC\st.txt", False, System.Text.Encoding.Default)
                ' st.txt is overwritten each time and holds only the SC creation time, without the
                ' "SB = " prefix.
                stw2.WriteLine(Directory.GetCreationTime(License & "\SC")) _
                                                             '上記フォルダ作成日時
                stw2.Close()
                '*************************************************************************
            Case Else
                ' The SC folder must already exist, otherwise this constructor throws; lc.txt is
                ' overwritten so that only the latest key is kept.
                Dim stw As StreamWriter = _
                                    New StreamWriter(License & "\SC\lc.txt", False, System.Text.Encoding.Default)
                stw.WriteLine(LicenseNumber)
                stw.Close()
        End Select
    End Sub

    '**************************************************************
    '*　ライセンスチェック・ファイルの整合性チェック
    '*
    '*　ライセンスキーが存在するかどうかチェックするサブルーチン
    '*  ファイル及びディレクトリの存在を確認、さらに整合生をチェックし
    '*   ファイルからライセンスキーの読み込みなどを行う
    '**************************************************************
    Private Sub License_Check()
        ' Nested existence checks on License, License\SC and SC\lc.txt (and cf.ini when SC is
        ' missing) lead to LicenseKey 1 (licensed), 0 (unlicensed) or -1 (frmMain_Load exits).
        If Directory.Exists(License) = True Then
            If Directory.Exists(License & "\SC") = True Then
                If File.Exists(License & "\SC\lc.txt") = True Then
                    ' The expected key is built by frmLicense from the machine information it
                    ' gathers, so a key copied to another machine won't match.
                    Dim strCode As String = _
                                    frmLicense.CreateLicenseCode(frmLicense.MacInfoGet(Me))
                    ' This fixed code value counts as licensed without lc.txt being read.
                    If strCode = "f7kzub3gvnycbes6" Then
                        LicenseKey = 1
                    Else
                        Dim str As StreamReader = _
                            New StreamReader(License & "\SC\lc.txt", System.Text.Encoding.Default)
                        Dim zI As String
                        ' Only the first line is compared; for an empty file ReadLine gives
                        ' Nothing and String.Compare returns non-zero, so the key is treated as
                        ' not matching.
                        zI = str.ReadLine
                        str.Close()

                        ' String.Compare with no options is case-sensitive, so keys differing only
                        ' in letter case are rejected.
                        If String.Compare(strCode, zI) = 0 Then
                            LicenseKey = 1
                        Else
                            If MessageBox.Show( _
                                    "ライセンスの整合性が損なわれましたので、再入力が必要です。" & vbCrLf _
                                     & "ライセンスキーを再入力しますか？", _
                                    "ERROR-3", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                                ' LicenseKey is not assigned on this path, so its value after the
                                ' dialog depends on what frmLicense does.
                                With New frmLicense
                                    .ShowDialog()
                                End With
                            Else
                                LicenseKey = 0
                            End If
                        End If
                    End If
                Else
                    '*************************************************************************
                    'ライセンスファイルは既に消去され、
                    'ディレクトリの削除のみが実行されたのでまさに改竄されたことがわかる
                    LicenseKey = 0
                End If

            Else
                ' The License folder exists but SC is missing. A cf.ini that holds an SB line
                ' shows that SC had been created before and has since been removed.
                If File.Exists(License & "\cf.ini") = True Then
                    Dim str As StreamReader = _
                        New StreamReader(License & "\cf.ini", System.Text.Encoding.Default)
                    Dim strF As String = ""
                    ' The loop stops at the first line containing "SB". Otherwise strF is left
                    ' holding the last line read, or "" for an empty file, and the test below
                    ' fails.
                    Do While str.Peek <> -1
                        strF = str.ReadLine()
                        If strF.Contains("SB") = True Then Exit Do
                    Loop
                    str.Close()
                    If strF.Contains("SB") = True Then
                        Call MessageBox.Show( _
                        "システムの整合性が損なわれましたので、起動する事が出来ません。" & vbCrLf _
                        & vbCrLf _
                        & "　Ctrl キーを押しながら「OK」ボタンをクリックしてください。" & vbCrLf _
                        & "　自動終了しますので、本アプリを再起動して下さい。" & vbCrLf _
                        & "　　　　 ※以前のライセンスキーを再入力する必要があります。", _
                        "ERROR-1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        '*************************************************************************
                        'ファイルのみが日付を操作され上書きされたのでアプリ改竄である
                        'そのためライセンスキーは再度適応して保存しなければならない

                        LicenseKey = -1
                        ' Holding Ctrl while closing the message deletes cf.ini after its Hidden
                        ' attribute is cleared. The next start then finds neither SC nor cf.ini
                        ' and rebuilds the markers with LicenseKey 0.
                        If (Control.ModifierKeys And Keys.Control) _
                        = Keys.Control Then
                            File.SetAttributes(License & "\cf.ini", FileAttributes.Normal)
                            File.Delete(License & "\cf.ini")
                        End If
                    Else
                        ' cf.ini exists but has no SB line, so the markers are recreated; a new SB
                        ' line is appended to the existing file.
                        Call creatLicenseFile()
                        LicenseKey = 0
                    End If
                Else
                    Call creatLicenseFile()
                    LicenseKey = 0
                End If
            End If
        Else
            ' First run on this machine: the folder and all marker files are created, and the
            ' program starts unlicensed.
            Directory.CreateDirectory(License)
            Call creatLicenseFile()
            LicenseKey = 0
        End If
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Activated
        ' The flag is cleared first so that the Activated event raised after the menu action won't
        ' repeat it. The Tool menu is then opened, the player item selected and "P" sent to
        ' trigger it.
        If PlayerMenuOpen = True Then
            PlayerMenuOpen = False
            ToolMenuItem.ShowDropDown() '「プレイヤー登録編集...」 が録選択されたときの処理
            プレイヤーToolStripMenuItem.Select() '「プレイヤー登録編集...」 が録選択されたときの処理
            SendKeys.SendWait("P")
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' SysInfoGet must come first because it sets License, the folder License_Check reads.
        Call SysInfoGet(Me) '文字フォント、OSのバージョン
        Call License_Check()
        ' Application.Exit only requests shutdown, so the rest of this handler still runs when
        ' LicenseKey is -1.
        If LicenseKey < 0 Then
            Call Application.Exit()
        End If
        Calender.Text = ""
        Time.Text = ""
        Message.BackColor = SystemColors.Control
        Message.ForeColor = SystemColors.ControlText
        Message.Text = "プレイヤーの登録を行なって下さい。"
        '**********************************************************************************
        Text = "ScoreBoard (1366-768)   Ver." & My.Application.Info.Version.ToString
        '**********************************************************************************
        Call Text_Clear(False)
        ' Unlicensed runs lose export and keep the license-key menu. Licensed runs set Srvcolor,
        ' which the import resume path uses to colour points.
        If LicenseKey = 0 Then
            エクスポートToolStripMenuItem.Enabled = False
            ライセンスキーToolStripMenuItem.Enabled = True
        Else
            Srvcolor = True
        End If

        '******************************************************
        CombinationForm.Dispose()

        btnSTART.Focus()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim zC As String = ""
        Dim zD As String = ""
        ' Only in export mode: a STOP record is added unless the log is empty or its last line is
        ' already a MATCH, STOP or END record.
        If FileMode = acsInfo.EXPORT Then
            If ListBox1.Items.Count <> 0 Then
                zD = ListBox1.Items(ListBox1.Items.Count - 1)
                If zD.Contains("MATCH") = True _
                Or zD.Contains("STOP") = True _
                Or zD.Contains("END") = True Then
                Else
                    ' Space-separated state in a fixed order: serve position, set counts, game
                    ' counts, the four previous-set pairs, the five T pairs and the points. The
                    ' import resume path reads this record back.
                    zC = ServePstn & " " & SetCount1.Text & " " & SetCount2.Text & " " & _
                    GameCount1.Text & " " & GameCount2.Text & " " & Previous1_1.Text & " " & _
                    Previous2_1.Text & " " & Previous1_2.Text & " " & _
                    Previous2_2.Text & " " & Previous1_3.Text & " " & _
                    Previous2_3.Text & " " & Previous1_4.Text & " " & _
                    Previous2_4.Text & " " & T11.Text & " " & _
                    T21.Text & " " & T12.Text & " " & _
                    T22.Text & " " & T13.Text & " " & _
                    T23.Text & " " & T14.Text & " " & _
                    T24.Text & " " & T15.Text & " " & _
                    T25.Text & " " & Points1.Text & " " & _
                    Points2.Text

                    ' In a tiebreak a 0 is written in place of the deuce count.
                    If TieBreak = True Then
                        zC = zC & " 0"
                    Else
                        zC = zC & " " & DeuceCount.ToString
                    End If
                    ' The letter after STOP depends on PLAYER1's background: B when PLAYER1 shows
                    ' the plain Window colour, A otherwise. NewBall, ReStartGameCount and
                    ' OffsetGameCount follow it.
                    If PLAYER1.BackColor = SystemColors.Window Then
                        TimeRecord("*", "STOP B " & zC & " " & NewBall.ToString & " " _
                        & ReStartGameCount.ToString _
                        & " " & OffsetGameCount.ToString)
                    Else
                        TimeRecord("*", "STOP A " & zC & " " & NewBall.ToString & " " _
                        & ReStartGameCount.ToString _
                        & " " & OffsetGameCount.ToString)
                    End If
                End If
            End If
            ' The log file is written in export mode even when no STOP record was added.
            Call LogFileMake()
        End If
    End Sub

    Private Sub インポートToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles インポートToolStripMenuItem.Click
        ' ファイル再生モード
        On Error GoTo flerr
        With New frmFile
            ' FileMode is set to -2 before the dialog; a file is loaded only if FileMode differs
            ' from acsInfo.NoFile once the dialog closes.
            FileMode = -2 '暫定
            .ShowDialog()
        End With

        If FileMode <> acsInfo.NoFile Then
            Timer1.Enabled = False
            ToolMenuItem.Enabled = False
            ListBox1.Items.Clear()
            ' The file named by InputFile is read whole into ListBox1, one item per line.
            Dim sr As StreamReader = New StreamReader(InputFile, System.Text.Encoding.Default)
            Do While sr.Peek <> -1
                ListBox1.Items.Add(sr.ReadLine)
            Loop
            sr.Close()
            '
            If LicenseKey > 0 AndAlso ListBox1.Items(ListBox1.Items.Count - 1).Contains("STOP") Then
                ' If OrExport returns False, neither branch continues and control falls through to
                ' the End_Time reset below.
                If OrExport() = True Then
                    Call PlayerText_SetFont()

                    Message.BackColor = SystemColors.Control
                    Message.ForeColor = SystemColors.ControlText
                    Message.Text = "ゲームの再開に合わせてスタートボタンをクリックしてください。"
                    btnReStart.Enabled = True
                    btnReStart.Text = "WARMup"
                    Panel1.Visible = True
                    rdoWarm1.Visible = True
                    rdoWarm2.Visible = True
                    Me.ToolTip1.SetToolTip(Me.btnReStart, "Warm up Time")
                    chkBackColor.Visible = False
                    chkTieBreak.Visible = False
                    ' Point colouring is applied only when FileMode is below acsInfo.IMPORT and
                    ' Srvcolor was set at load.
                    If FileMode < acsInfo.IMPORT Then
                        If Srvcolor = True Then Call SetPointColor()
                    End If
                    ' Leaving here skips the End_Time reset and the START focus at the end.
                    Exit Sub
                End If
            Else
                ' No resumable STOP record, or unlicensed: the file is replayed as a simulation
                ' and the restart button is relabelled for that mode.
                Call GoImport(False)
                btnReStart.Enabled = True
                btnReStart.Text = "RESTART"
                rdoWarm1.Visible = False
                rdoWarm2.Visible = False
                Panel1.Visible = False
                Me.ToolTip1.SetToolTip(Me.btnReStart, "Game Restart")
                chkBackColor.Visible = True
                chkTieBreak.Visible = True
            End If
        Else
            ' The dialog was cancelled. A highlighted player shows that a session was in progress,
            ' so the user is warned that its data will be cleared.
            If PLAYER1.BackColor <> SystemColors.Window _
            Or PLAYER2.BackColor <> SystemColors.Window Then
                MessageBox.Show( _
                "　シミュレーション(インポート)モードを終了します。" & vbCrLf & _
                "　プレイヤー名以外のデータ(試合経過)は失われます。" & vbCrLf & vbCrLf & _
                "再度、各種設定を行ってください。(△の中の青丸が消えます)", _
                "注　意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Call GoSetting()
        End If
        ' Only the back colour is reset, and only when it differs from the default.
        If End_Time.BackColor <> SystemColors.Control Then
            End_Time.BackColor = SystemColors.Control
        End If
        btnSTART.Focus()
        Exit Sub
flerr:
        FileMode = acsInfo.NoFile
        MessageBox.Show( _
        " 形式の異なるファイルが読み込まれました。" & vbCrLf & _
        vbCrLf & _
        "登録プレイヤーが４人にも関わらず、タイトルに　　　　　" & vbCrLf & _
        "　　　　　　   【 DOUBLES 】" & vbCrLf & _
        "　　　　    が含まれていない等" & vbCrLf & vbCrLf & _
        "       インポート作業を中止します。", _
        "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Call GoSetting()
        btnSTART.Focus()
    End Sub

    ''' <summary>
    ''' Returns the form to player-setup mode by clearing the clock, counters, file names and mode,
    ''' and re-enabling the timer and the Tool menu.
    ''' </summary>
    Private Sub GoSetting()
        pClock.Reset()
        Call Text_Clear(True)
        Label2.ForeColor = SystemColors.ControlText
        Label2.BorderStyle = BorderStyle.None
        ' NumericUpDown2 goes back to 30 with the SET/sec labels, undoing afterImport's 10 with
        ' Disp/×100msec.
        NumericUpDown2.Value = 30
        Label11.Text = "SET"
        Label11.ForeColor = SystemColors.ControlText
        Label10.Text = "sec"
        Label10.ForeColor = SystemColors.ControlText
        ServePstn = 0
        FrstSrvPstn = 0
        Call PB_REFRESH()
        TimeCount = 0
        FileMode = acsInfo.NoFile
        OutputFile = ""
        InputFile = ""
        ' Only one player is reset: if PLAYER1 already shows Window, PLAYER2 is set to Window;
        ' otherwise only PLAYER1 is.
        If PLAYER1.BackColor = SystemColors.Window Then
            PLAYER2.BackColor = SystemColors.Window
        Else
            PLAYER1.BackColor = SystemColors.Window
        End If
        Message.BackColor = SystemColors.Control
        Message.ForeColor = SystemColors.ControlText
        Message.Text = "プレイヤーの登録を行なって下さい。"
        Timer1.Enabled = True
        ToolMenuItem.Enabled = True
        ' Export is re-enabled only for a full license (LicenseKey = 1).
        If LicenseKey = 1 Then
            エクスポートToolStripMenuItem.Enabled = True
        End If
        PictureBox5.Refresh()
    End Sub

    ''' <summary>
    ''' Consumes the header lines from the front of ListBox1: the title, the player names, a rule
    ''' line, a serve line and one further line. Each is removed as it is read, so Items(0) is
    ''' always the next header line.
    ''' </summary>
    Private Sub preImport()
        Text = ListBox1.Items(0)
        ListBox1.Items.RemoveAt(0)
        PLAYER1.Text = ListBox1.Items(0)
        ' A "/" or full-width "／" in the first name line means each side fits on one line, giving
        ' two name lines in total.
        If PLAYER1.Text.Contains("/") = True _
        Or PLAYER1.Text.Contains("／") = True Then
            ListBox1.Items.RemoveAt(0)
            PLAYER2.Text = ListBox1.Items(0)
            ListBox1.Items.RemoveAt(0)
        Else
            ' A doubles title without a separator uses four lines, two per side. Example: "A",
            ' "B", "C", "D" gives PLAYER1 "A" and "B" and PLAYER2 "C" and "D", each pair joined by
            ' a line break.
            If Text.Contains("DOUBLES") = True _
            Or Text.Contains("Doubles") = True _
            Or Text.Contains("doubles") = True Then
                'セパレータがない形式
                PLAYER1.Text &= vbCrLf & ListBox1.Items(1)
                ListBox1.Items.RemoveAt(0)
                ListBox1.Items.RemoveAt(0)
                PLAYER2.Text = ListBox1.Items(0) & vbCrLf & ListBox1.Items(1)
                ListBox1.Items.RemoveAt(0)
                ListBox1.Items.RemoveAt(0)
            Else
                ListBox1.Items.RemoveAt(0)
                PLAYER2.Text = ListBox1.Items(0)
                ListBox1.Items.RemoveAt(0)
            End If
        End If
        Call PlayerText_SetFont()
        ' Rule line "sets-games[-advantage[-2up]]". Example: "3-6" gives SetC 3, GameC 6, Advtg
        ' advInfo.ADVN, and chk2UP checked because GameC is at least 6.
        Dim SV() As String = ListBox1.Items(0).split("-")
        ListBox1.Items.RemoveAt(0)
        SetC = SV(0)
        GameC = SV(1)
        If SV.Length > 2 Then
            Advtg = SV(2)
        Else
            Advtg = advInfo.ADVN
        End If
        If SV.Length > 3 Then
            ' The string field is compared numerically: "0" clears chk2UP, and any other number
            ' sets it.
            If SV(3) = 0 Then
                Me.chk2UP.Checked = False
            Else
                Me.chk2UP.Checked = True
            End If
        Else
            If GameC < 6 Then
                Me.chk2UP.Checked = False
            Else
                Me.chk2UP.Checked = True
            End If
        End If

        SV = ListBox1.Items(0).split("-")
        ListBox1.Items.RemoveAt(0)
        ' With fewer than five fields the older layout applies:
        ' "firstServePos[-newBall[-restart[-offset]]]", with FirstSrvr derived from the position.
        ' Five or more fields start with FirstSrvr explicitly.
        If SV.Length < 5 Then
            FrstSrvPstn = SV(0)
            If SV.Length > 1 Then
                NewBall = CSByte(SV(1))
            Else
                ' With only one field and GameC of 6 or more, NewBall keeps whatever value it
                ' already had.
                If GameC < 6 Then
                    NewBall = 0
                End If
            End If
            If SV.Length > 2 Then
                ReStartGameCount = CInt(SV(2))
            Else
                ReStartGameCount = 0
            End If
            If SV.Length > 3 Then
                OffsetGameCount = CInt(SV(3))
            Else
                OffsetGameCount = 0
            End If
            ' Positions 1 and 2 belong to player 1 and positions 3 and 4 to player 2. Example:
            ' "3-0-2-1" gives FrstSrvPstn 3, NewBall 0, ReStartGameCount 2, OffsetGameCount 1 and
            ' FirstSrvr 2. Any other position leaves FirstSrvr unchanged.
            Select Case FrstSrvPstn
                Case 1, 2
                    FirstSrvr = 1
                Case 3, 4
                    FirstSrvr = 2
            End Select
        Else
            FirstSrvr = SV(0)
            FrstSrvPstn = SV(1)
            NewBall = CSByte(SV(2))
            ReStartGameCount = CInt(SV(3))
            OffsetGameCount = CInt(SV(4))
        End If
        ServePstn = FrstSrvPstn

        ' One more header line is dropped without being read, leaving only the game records in
        ' ListBox1.
        ListBox1.Items.RemoveAt(0)

    End Sub

    Private Sub afterImport()
        ' Highlights the first server. On XP the inactive caption colour is used and chkBackColor
        ' is ignored; a FirstSrvr other than 1 or 2 leaves both colours unchanged.
        If sysInfo.caption.Contains("XP") = True Then
            Select Case FirstSrvr
                Case 1
                    PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                    PLAYER2.BackColor = SystemColors.Window
                Case 2
                    PLAYER1.BackColor = SystemColors.Window
                    PLAYER2.BackColor = SystemColors.GradientInactiveCaption
            End Select
        Else
            Select Case FirstSrvr
                Case 1
                    PLAYER2.BackColor = SystemColors.Window
                    If chkBackColor.Checked = True Then
                        PLAYER1.BackColor = ChangeColor
                    Else
                        PLAYER1.BackColor = SystemColors.GradientActiveCaption
                    End If
                Case 2
                    PLAYER1.BackColor = SystemColors.Window
                    If chkBackColor.Checked = True Then
                        PLAYER2.BackColor = ChangeColor
                    Else
                        PLAYER2.BackColor = SystemColors.GradientActiveCaption
                    End If
            End Select
        End If


        ' The display and counters are reset and the tiebreak is cleared, and export is disabled
        ' for the duration of the simulation.
        Call PB_REFRESH()
        Call Text_Clear(True)
        TieBreak = False
        TimeCount = 0
        エクスポートToolStripMenuItem.Enabled = False
        ' NumericUpDown2 is relabelled to 100 ms units, so the value 10 reads as 1000 ms.
        NumericUpDown2.Value = 10
        Label11.Text = "Disp"
        Label11.ForeColor = System.Drawing.Color.Orange
        Label10.Text = "×100msec"
        Label10.ForeColor = System.Drawing.Color.Orange
        Message.BackColor = SystemColors.Control
        Message.ForeColor = SystemColors.ControlText
        Message.Text = "スタートボタンをクリックしてシミュレーションを開始して下さい。"
    End Sub
End Class
