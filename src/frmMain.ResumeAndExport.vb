' Resumes an unfinished match that was loaded line by line into ListBox1, and switches the form
' between record (export), simulation (import) and settings. OrExport asks which mode to use. On
' "Yes" it rebuilds the title, the player names, the match format, the serve data and the whole
' scoreboard from the ListBox1 lines. It then calls GoExport(True) to point OutputFile at the
' desktop, and afterwards restores the clock, the player fonts and the new-ball schedule. GoImport
' and GoExport are also reached from menus, and ExFileName builds the export file name from the
' title and player names. All of them work through shared form fields such as SetC, GameC, Advtg,
' TieBreak, DeuceCount, NewBall, FileMode and OutputFile.
Partial Public Class frmMain
    ''' <summary>
    ''' Returns True only when the user picks "Yes" and the match state has been rebuilt. The "No"
    ''' and "Cancel" branches return False, and so does closing the box, because a YesNoCancel
    ''' MessageBox reports Cancel when it is closed.
    ''' </summary>
    Private Function OrExport() As Boolean
        Dim mode As Windows.Forms.DialogResult
        Dim RecMode As Boolean = False
        Dim Shown As Boolean = False
        Dim Recorded As Boolean = False
        mode = MessageBox.Show("読み込んだデータは試合が終了しておりません。" + vbCrLf + _
            "レコード(エクスポート)モードへ移行して記録を継続しますか？" + vbCrLf + vbCrLf + _
            " はい　: レコード・・・(保存場所はディスクトップに固定)" + vbCrLf + _
            " いいえ: シミュレーション(試合中のポイントの変遷を見る)" + vbCrLf + _
            " キャンセル: 設定・(但し大会名とプレイヤー名を引用する)" + vbCrLf + vbCrLf + _
            "(Alt key +「はい」= ニューボールのタイミングを改めます)", "選　択", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Select Case mode
            Case Windows.Forms.DialogResult.No
                ' Passing True makes GoImport skip its own confirmation dialog and go straight to
                ' preImport and afterImport.
                GoImport(True)
                Return False

            Case Windows.Forms.DialogResult.Cancel
                ' preImport runs before GoSetting; the dialog text says the title and player names
                ' are carried over into the settings.
                preImport()
                GoSetting()
                Return False

            Case Windows.Forms.DialogResult.Yes
                NumericUpDown2.Value = 30 : Label11.Text = "SET" : Label11.ForeColor = SystemColors.ControlText
                Label10.Text = "sec" : Label10.ForeColor = SystemColors.ControlText
                ' The Alt state is read right after the dialog closes, so holding Alt while
                ' clicking "Yes" sets RecMode. RecMode later decides whether new-ball timing
                ' restarts from the resume point.
                If (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then RecMode = True Else RecMode = False
                ' Item 0 holds the title and item 1 holds player 1. The positions of the later
                ' items depend on how the names are written.
                Me.Text = ListBox1.Items.Item(0)
                PLAYER1.Text = ListBox1.Items.Item(1)
                ' An ASCII or full-width slash means a doubles pair is written on one line. Item 2
                ' is then player 2, item 3 is the format line and item 4 is the serve line.
                If PLAYER1.Text.Contains("/") Or PLAYER1.Text.Contains("／") Then
                    PLAYER2.Text = ListBox1.Items.Item(2)
                    ' The format line is "sets-games[-advantage[-flag]]". Example: "2-4" gives
                    ' SetC 2, GameC 4 and Advtg ADVN, and leaves chk2UP unchecked because 4 < 6.
                    Dim D As String() = ListBox1.Items.Item(3).split("-")
                    SetC = CSByte(D(0)) : GameC = CSByte(D(1))
                    If D.Length > 2 Then Advtg = CSByte(D(2)) Else Advtg = advInfo.ADVN
                    ' With a fourth field, "0" unchecks chk2UP and any other value checks it.
                    ' Without a fourth field, chk2UP is checked only when GameC is 6 or more.
                    If D.Length > 3 Then If D(3) = 0 Then chk2UP.Checked = False Else chk2UP.Checked = True Else If GameC < 6 Then chk2UP.Checked = False Else chk2UP.Checked = True


                    ' A serve line with fewer than five fields sets only FrstSrvPstn. A longer
                    ' line also sets FirstSrvr from its first field.
                    Dim E As String() = ListBox1.Items.Item(4).split("-")
                    If E.Length < 5 Then
                        FrstSrvPstn = E(0)
                    Else
                        FirstSrvr = E(0) : FrstSrvPstn = E(1)
                    End If
                Else
                    ' A doubles title written in one of the three casings means each side's two
                    ' names sit on separate lines. This moves the format and serve lines to items
                    ' 5 and 6, and each side's names are joined with a line break.
                    If Me.Text.Contains("DOUBLES") Or Me.Text.Contains("Doubles") Or Me.Text.Contains("doubles") Then
                        PLAYER1.Text &= vbCrLf & ListBox1.Items.Item(2)
                        PLAYER2.Text = ListBox1.Items.Item(3) & vbCrLf & ListBox1.Items.Item(4)
                        Dim D As String() = ListBox1.Items.Item(5).split("-")
                        SetC = CSByte(D(0)) : GameC = CSByte(D(1))
                        If D.Length > 2 Then Advtg = CSByte(D(2)) Else Advtg = advInfo.ADVN
                        If D.Length > 3 Then If D(3) = 0 Then chk2UP.Checked = False Else chk2UP.Checked = True Else If GameC < 6 Then chk2UP.Checked = False Else chk2UP.Checked = True


                        Dim E As String() = ListBox1.Items.Item(6).split("-")
                        If E.Length < 5 Then
                            FrstSrvPstn = E(0)
                        Else
                            FirstSrvr = E(0) : FrstSrvPstn = E(1)
                        End If
                    Else
                        ' Singles layout: item 2 is player 2, item 3 is the format line and item 4
                        ' is the serve line.
                        PLAYER2.Text = ListBox1.Items.Item(2)
                        Dim D As String() = ListBox1.Items.Item(3).split("-")
                        SetC = CSByte(D(0)) : GameC = CSByte(D(1))
                        If D.Length > 2 Then Advtg = CSByte(D(2)) Else Advtg = advInfo.ADVN
                        If D.Length > 3 Then If D(3) = 0 Then chk2UP.Checked = False Else chk2UP.Checked = True Else If GameC < 6 Then chk2UP.Checked = False Else chk2UP.Checked = True


                        Dim E As String() = ListBox1.Items.Item(4).split("-")
                        If E.Length < 5 Then
                            FrstSrvPstn = E(0)
                        Else
                            FirstSrvr = E(0) : FrstSrvPstn = E(1)
                        End If
                    End If
                End If
                frmSub.Set_Addition_Button_Text(18)

                ' The last ListBox1 line is the latest space-separated snapshot. Field 1 is
                ' elapsed time, field 3 is the serving side "A"/"B", field 4 is the serve
                ' position, fields 5–28 are the scoreboard, and fields 29–32 are optional extras.
                Dim data() As String = ListBox1.Items.Item(ListBox1.Items.Count - 1).Split(" ")
                TimeD.Text = data(1)

                stopWatch.Reset()
                endcWatch.Reset()
                Timer1.Enabled = True
                ' Highlights the serving side's name. On an XP caption it uses the inactive
                ' caption color; otherwise it uses ChangeColor when chkBackColor is checked, or
                ' the active caption color if not.
                If sysInfo.caption.Contains("XP") Then
                    Select Case data(3)
                        Case "A"
                            PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                            PLAYER2.BackColor = SystemColors.Window
                        Case "B"
                            PLAYER1.BackColor = SystemColors.Window
                            PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                    End Select
                Else
                    Select Case data(3)
                        Case "A"
                            PLAYER2.BackColor = SystemColors.Window
                            If chkBackColor.Checked = True Then PLAYER1.BackColor = Me.ChangeColor Else PLAYER1.BackColor = SystemColors.GradientActiveCaption
                        Case "B"
                            PLAYER1.BackColor = SystemColors.Window
                            If chkBackColor.Checked = True Then PLAYER2.BackColor = Me.ChangeColor Else PLAYER2.BackColor = SystemColors.GradientActiveCaption
                    End Select

                End If
                ServePstn = CByte(data(4)) : PB_REFRESH()
                ' Fields 5–28 map in player1/player2 pairs to the set counts, the game counts,
                ' four previous-set scores, five tiebreak score pairs and the current points.
                For i As Integer = 5 To 28
                    Dim obj As System.Windows.Forms.Control
                    Select Case i
                        Case 5
                            obj = SetCount1
                        Case 6
                            obj = SetCount2
                        Case 7
                            obj = GameCount1
                        Case 8
                            obj = GameCount2
                        Case 9
                            obj = Previous1_1
                        Case 10
                            obj = Previous2_1
                        Case 11
                            obj = Previous1_2
                        Case 12
                            obj = Previous2_2
                        Case 13
                            obj = Previous1_3
                        Case 14
                            obj = Previous2_3
                        Case 15
                            obj = Previous1_4
                        Case 16
                            obj = Previous2_4
                        Case 17
                            obj = T11
                        Case 18
                            obj = T21
                        Case 19
                            obj = T12
                        Case 20
                            obj = T22
                        Case 21
                            obj = T13
                        Case 22
                            obj = T23
                        Case 23
                            obj = T14
                        Case 24
                            obj = T24
                        Case 25
                            obj = T15
                        Case 26
                            obj = T25
                        Case 27
                            obj = Points1
                            Points1.BackColor = SystemColors.Window
                            Points1.TextAlign = ContentAlignment.MiddleRight
                            ' Each point box is first reset to the large right-aligned style, so
                            ' no special styling is left over from an earlier state.
                            Points1.Font = New Drawing.Font("Microsoft Sans Serif", 139)
                            ' A "0" is centered, and it is painted in the window color (so it
                            ' disappears) when the opponent shows "0" or "AD". For example,
                            ' "0"/"0" gives a blank points display.
                            If data(i) = "0" Then
                                Points1.TextAlign = ContentAlignment.MiddleCenter
                                If data(i + 1) = "0" Or data(i + 1) = "AD" Then Points1.ForeColor = SystemColors.Window Else Points1.ForeColor = SystemColors.ControlText
                            ElseIf data(i) = "AD" Then
                                Points1.Font = New Drawing.Font("Microsoft Sans Serif", 110)
                                Points1.ForeColor = SystemColors.ControlText : Points2.ForeColor = SystemColors.Window
                            End If

                        Case 28
                            obj = Points2
                            Points2.BackColor = SystemColors.Window
                            Points2.TextAlign = ContentAlignment.MiddleRight
                            Points2.Font = New Drawing.Font("Microsoft Sans Serif", 139)
                            If data(i) = "0" Then
                                Points2.TextAlign = ContentAlignment.MiddleCenter
                                If data(i - 1) = "0" Or data(i - 1) = "AD" Then Points2.ForeColor = SystemColors.Window Else Points2.ForeColor = SystemColors.ControlText
                            ElseIf data(i) = "AD" Then
                                Points2.Font = New Drawing.Font("Microsoft Sans Serif", 110)
                                Points1.ForeColor = SystemColors.Window : Points2.ForeColor = SystemColors.ControlText
                            End If
                        Case Else
                            obj = Me
                    End Select


                    obj.Text = data(i)

                    ' Only the scoreboard pairs go through this check; the point boxes are styled
                    ' above. The odd (player 1) index decides for both boxes of its pair, and
                    ' Shown carries that decision to the even partner. For example, "6"/"4" shows
                    ' both boxes, while "0"/"00" leaves both off.
                    If i < 27 Then
                        If i Mod 2 Then
                            Dim preset0, preset1 As Integer
                            If data(i) = "" Or data(i) = "0" Or data(i) = "00" Then preset0 = 0 Else preset0 = 1
                            If data(i + 1) = "" Or data(i + 1) = "0" Or data(i + 1) = "00" Then preset1 = 0 Else preset1 = 1
                            If preset0 Or preset1 Then
                                obj.BackColor = SystemColors.Window : obj.ForeColor = SystemColors.ControlText : obj.Visible = True
                                Shown = True
                            Else
                                ' Indexes below 17 (set, game and previous-set boxes) stay visible
                                ' but grayed. The tiebreak boxes are hidden instead.
                                If i < 17 Then obj.BackColor = SystemColors.Control Else obj.Visible = False
                            End If
                        Else
                            If Shown Then
                                obj.BackColor = SystemColors.Window : obj.ForeColor = SystemColors.ControlText : obj.Visible = True
                                Shown = False
                            Else
                                If i < 17 Then obj.BackColor = SystemColors.Control Else obj.Visible = False
                            End If
                        End If
                    End If

                Next

                ' A snapshot without field 29 is treated as having no tiebreak and a deuce count
                ' of 1.
                If data.Length < 30 Then
                    TieBreak = False : DeuceCount = 1 : Label13.Visible = False
                Else
                    ' Field 29 is "0" during a tiebreak; otherwise it holds the deuce count.
                    If data(29) = "0" Then TieBreak = True : DeuceCount = 1 : Label13.Visible = False
                    If data(29) <> "0" Then
                        TieBreak = False : DeuceCount = CByte((data(29)))
                        ' In no-advantage mode, a 40-40 score shows the red "NO ADVANTAGE" notice.
                        If Advtg = advInfo.NOAD AndAlso Points1.Text = "40" AndAlso Points2.Text = "40" Then
                            Label13.ForeColor = Color.Red : Label13.Text = "NO ADVANTAGE" : Label13.Visible = True

                        ElseIf Advtg = advInfo.SEMI AndAlso DeuceCount > 1 AndAlso (Points1.Text = "40" AndAlso Points2.Text = "40") Then
                            ' In semi-advantage mode, after more than one deuce at 40-40, Advtg is
                            ' replaced with -1, so later code no longer sees SEMI; the notice is
                            ' shown in red.
                            Advtg = -1
                            Label13.ForeColor = Color.Red : Label13.Text = "SEMI ADVANTAGE" : Label13.Visible = True
                        Else
                            ' Otherwise, semi-advantage at 40-40 or with an "AD" shows a
                            ' plain-color notice and jumps past the deuce-count display.
                            If Advtg = advInfo.SEMI Then
                                If Points1.Text = "40" AndAlso Points2.Text = "40" OrElse Points1.Text = "AD" OrElse Points2.Text = "AD" Then
                                    Label13.ForeColor = SystemColors.ControlText : Label13.Text = "SEMI ADVANTAGE" : Label13.Visible = True
                                    GoTo skip
                                End If

                            End If

                            ' The deuce counter appears only in full-advantage mode after more
                            ' than one deuce. For example, field 29 "3" shows "Deuce :  3 times".
                            If Advtg = advInfo.ADVN AndAlso DeuceCount > 1 Then
                                Label13.ForeColor = SystemColors.ControlText : Label13.Text = "Deuce :  " & DeuceCount & " times" : Label13.Visible = True
                            Else
                                Label13.Visible = False
                            End If
                        End If
                    End If
                End If
skip:
                ' Export mode and the desktop output file are set only after the scoreboard and
                ' notices are restored, and before the clock is patched.
                GoExport(True)

                ' An elapsed time of "00:00:00" restarts pClock; any other value continues it from
                ' the loaded time.
                If TimeD.Text = "00:00:00" Then pClock.Reset() Else pClock.patch(TimeD.Text)
                Recorded = True
                Call PlayerText_SetFont()
                ' The restart and offset game counts (fields 31 and 32) are used only when the
                ' new-ball field 30 is non-zero; otherwise both are 0.
                If data.Length > 32 AndAlso data(30) <> "0" Then OffsetGameCount = CInt(data(32)) Else OffsetGameCount = 0
                If data.Length > 31 AndAlso data(30) <> "0" Then ReStartGameCount = CInt(data(31)) Else ReStartGameCount = 0

                ' Field 30 is the game count before the first ball change, and each later change
                ' comes 2 games further apart. For example, "7" means the first change after 7
                ' games and then every 9 games.
                If data.Length > 30 Then
                    NewBall = CByte(data(30))
                    If NewBall > 0 Then
                        If RecMode Then
                            ' With Alt held, CheckTotalGameCount(True) is called and the notice
                            ' says games are counted from the resume point. Without Alt, they are
                            ' counted from the original start.
                            CheckTotalGameCount(True)

                            MessageBox.Show("ニューボールへの交換のタイミングは再開後から改められます。" & vbCrLf & vbCrLf & _
                 "最初の交換は、試合を再開してから " & data(30) & " ゲーム消化した後に行う　　" & vbCrLf & _
                 "２回目以降の交換は最初の交換から " & (CInt(data(30)) + 2).ToString & " ゲーム消化する毎に行う　　", "通　知", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            CheckTotalGameCount(False)
                            MessageBox.Show("ニューボールへの交換のタイミングは中断前から継承されます。" & vbCrLf & vbCrLf & _
                "最初の交換は、当初の試合開始から " & data(30) & " ゲーム消化した後に行う　　" & vbCrLf & _
                "２回目以降の交換は最初の交換から " & (CInt(data(30)) + 2).ToString & " ゲーム消化する毎に行う　　", "通　知", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Else
                    ' Older snapshots have no field 30, so the user picks a schedule: "Yes" sets 7
                    ' (change every 9 games), "No" sets 9 (every 11), and "Cancel" sets 0 (no
                    ' change). This keeps the same +2 rule.
                    Select Case MessageBox.Show("読み込んだデータはボールチェンジに対応しておりません。" + vbCrLf + _
                         "　　　ボールチェンジは９ゲーム毎に行いますか？" + vbCrLf + vbCrLf + _
                             "はい : ９ゲーム毎に交換(初回のみ７ゲーム後)" & vbCrLf + _
                             "いいえ : 11ゲーム毎に交換(初回のみ９ゲーム後)" & vbCrLf + _
                             "キャンセル : ボールチェンジは行わない" & vbCrLf + vbCrLf, "選　択", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Case Windows.Forms.DialogResult.Yes
                            NewBall = 7
                        Case Windows.Forms.DialogResult.No
                            NewBall = 9
                        Case Else
                            NewBall = 0
                    End Select

                End If

        End Select
        Return Recorded
    End Function

    ''' <summary>
    ''' Reads Me.Text and both player labels, so it must run after those are loaded, as OrExport
    ''' does. Names for which IsZenkaku is False use Times New Roman at 42 points for doubles titles
    ''' and 48 for singles.
    ''' </summary>
    Private Sub PlayerText_SetFont()
        ' A name for which frmEntry.IsZenkaku is True uses HG明朝B. Titles containing DOUBLE (with or
        ' without S) or the katakana forms get a size 6 points smaller than singles.
        Dim P1 As Boolean = frmEntry.IsZenkaku(PLAYER1.Text), P2 As Boolean = frmEntry.IsZenkaku(PLAYER2.Text)
        If P1 Then
            If Me.Text.Contains("DOUBLE") Or Me.Text.Contains("Double") Or Me.Text.Contains("double") Or Me.Text.Contains("ダブル") Or Me.Text.Contains("ﾀﾞﾌﾞﾙ") Then
                PLAYER1.Font = New System.Drawing.Font("HG明朝B", 36.0!, Drawing.FontStyle.Regular)
            Else
                PLAYER1.Font = New System.Drawing.Font("HG明朝B", 42.0!, Drawing.FontStyle.Regular)
            End If
        Else
            If Me.Text.Contains("DOUBLE") Or Me.Text.Contains("Double") Or Me.Text.Contains("double") Or Me.Text.Contains("ダブル") Or Me.Text.Contains("ﾀﾞﾌﾞﾙ") Then
                PLAYER1.Font = New Drawing.Font("Times New Roman", 42, Drawing.FontStyle.Regular)
            Else
                PLAYER1.Font = New Drawing.Font("Times New Roman", 48, Drawing.FontStyle.Regular)
            End If
        End If
        If P2 Then
            If Me.Text.Contains("DOUBLE") Or Me.Text.Contains("Double") Or Me.Text.Contains("double") Or Me.Text.Contains("ダブル") Or Me.Text.Contains("ﾀﾞﾌﾞﾙ") Then
                PLAYER2.Font = New System.Drawing.Font("HG明朝B", 36.0!, Drawing.FontStyle.Regular)
            Else
                PLAYER2.Font = New System.Drawing.Font("HG明朝B", 42.0!, Drawing.FontStyle.Regular)
            End If
        Else
            If Me.Text.Contains("DOUBLE") Or Me.Text.Contains("Double") Or Me.Text.Contains("double") Or Me.Text.Contains("ダブル") Or Me.Text.Contains("ﾀﾞﾌﾞﾙ") Then
                PLAYER2.Font = New Drawing.Font("Times New Roman", 42, Drawing.FontStyle.Regular)
            Else
                PLAYER2.Font = New Drawing.Font("Times New Roman", 48, Drawing.FontStyle.Regular)
            End If
        End If
    End Sub
    ''' <summary>
    ''' preImport always runs first. On its own path the method then asks for confirmation; when
    ''' called from OrExport it does not.
    ''' </summary>
    Private Sub GoImport(Optional ByVal from_orExport As Boolean = False)
        preImport()
        If from_orExport = True Then
            afterImport()
            Exit Sub
        End If
        Dim mode As Windows.Forms.DialogResult

        mode = MessageBox.Show("シミュレーション(インポート)モードへ移行しますか？" + vbCrLf + vbCrLf + _
                               "はい　: シミュレーション(試合中のポイントの変遷を見る)" + vbCrLf + _
                               "いいえ: 設定・・・(但し大会名とプレイヤー名を引用する)", _
                               "選　択", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        ' "Yes" enters simulation, and "No" goes to settings. Any other result does nothing
        ' further, although preImport has already run.
        Select Case mode
            Case Windows.Forms.DialogResult.Yes
                afterImport()
            Case Windows.Forms.DialogResult.No
                GoSetting()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Export is refused until a serve position is set and both player names are non-empty.
    ''' </summary>
    Private Sub エクスポートToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles エクスポートToolStripMenuItem.Click
        If ServePstn = 0 Or PLAYER1.Text.Length = 0 Or PLAYER2.Text.Length = 0 Then MessageBox.Show("プレイヤーダイアログにおいて設定が終了していなければ" + vbCrLf + "このメニューは選択できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning) Else GoExport()

    End Sub

    ''' <summary>
    ''' With True, the method enters record mode directly with a desktop file. Otherwise it lets
    ''' frmFile choose, and the result is read back from FileMode.
    ''' </summary>
    Private Sub GoExport(Optional ByVal from_orExport As Boolean = False)

        ' The dialog is created on both paths but shown only on the menu path; it is disposed at
        ' the end either way.
        Dim frmRtn As New frmFile
        btnSTART.Enabled = True
        If from_orExport = True Then
            FileMode = acsInfo.EXPORT
            OutputFile = ExFileName(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
            インポートToolStripMenuItem.Enabled = False
            If LicenseKey = 1 Then エクスポートToolStripMenuItem.Enabled = True
            ' Both statements after Then depend on the time check: the player menu is disabled and
            ' the tool menu enabled only when no time has elapsed.
            If TimeD.Text = "00:00:00" Then プレイヤーToolStripMenuItem.Enabled = False : ToolMenuItem.Enabled = True
        Else
            ' FileMode is set to -1 before ShowDialog, so the value checked afterwards is whatever
            ' frmFile left there. NoFile means no file was taken.
            FileMode = -1
            frmRtn.ShowDialog()
            If FileMode <> acsInfo.NoFile Then
                インポートToolStripMenuItem.Enabled = False
                ' Before play has started the player menu is locked; once time has run, the tool
                ' menu is locked instead.
                If TimeD.Text = "00:00:00" Then プレイヤーToolStripMenuItem.Enabled = False Else ToolMenuItem.Enabled = False
            Else
                ' A disabled import menu means record mode was active, so the user is told it is
                ' ending before the menus are re-enabled.
                If インポートToolStripMenuItem.Enabled = False Then
                    MessageBox.Show("レコード(エクスポート)モードを終了します。" + vbCrLf + _
                                    "　　　　　　　　(△の中の赤丸が消えます)", "注　意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                ' Leaving file mode clears TimeCount and unlocks the import, player and tool
                ' menus.
                TimeCount = 0
                インポートToolStripMenuItem.Enabled = True
                プレイヤーToolStripMenuItem.Enabled = True
                ToolMenuItem.Enabled = True
            End If
        End If
        frmRtn.Dispose()
        ' Redraws PictureBox5 so its image matches the new mode.
        PictureBox5.Refresh()
        btnSTART.Focus()


    End Sub

    ''' <summary>
    ''' Builds
    ''' "&lt;path&gt;\&lt;title&gt;_&lt;player1&gt;[･&lt;partner&gt;]-&lt;player2&gt;[･&lt;partner&gt;].txt".
    ''' For example, path "D:\Out", title "OPEN", "R.Alpha" and "Beta S." give
    ''' "D:\Out\OPEN_Alpha-Beta.txt".
    ''' </summary>
    Public Function ExFileName(ByVal pathname As String) As String
        Dim buf As String
        Dim p1(1) As String, p2(1) As String
        p1(0) = "" : p1(1) = ""
        p2(0) = "" : p2(1) = ""
        p1(0) = PLAYER1.Text : p2(0) = PLAYER2.Text

        ' A two-line name (doubles) is split at CR and its LF characters removed; the second line
        ' becomes the partner part. Splitting a string that contains CR always gives at least two
        ' parts.
        If p1(0).Contains(vbCr) Then
            Dim p() As String = p1(0).Split(CChar(vbCr))
            For i As Integer = 0 To p.Length - 1
                p(i) = p(i).Replace(vbLf, "")
            Next
            p1(0) = p(0)
            p1(1) = p(1)
        End If

        ' InStr is 1-based. If the first dot is not the last character, only the text after the
        ' last dot is kept ("R.Alpha" → "Alpha"). If the only dot ends the name, the text from the
        ' last half- or full-width space onward is dropped ("Beta S." → "Beta").
        If p1(0).Contains(".") Then
            If InStr(p1(0), ".") < p1(0).Length Then
                p1(0) = p1(0).Remove(0, p1(0).LastIndexOf(".") + 1)
            Else

                If p1(0).Contains(" ") Then
                    p1(0) = p1(0).Remove(p1(0).LastIndexOf(" "))
                ElseIf p1(0).Contains("　") Then
                    p1(0) = p1(0).Remove(p1(0).LastIndexOf("　"))
                End If

            End If
        End If
        ' The trimmed first name is prefixed with "_" to separate it from the title.
        p1(0) = "_" & Trim(p1(0))


        ' A partner name keeps only the text after its last dot and is joined with "･".
        If p1(1).Length <> 0 Then
            If p1(1).Contains(".") Then p1(1) = p1(1).Remove(0, p1(1).LastIndexOf(".") + 1)
            p1(1) = "･" & Trim(p1(1))
        End If
        ' One-line pairs written as "A/B" have the slash replaced with "･", since a slash cannot
        ' appear in a file name.
        If p1(0).Contains("/") Then p1(0) = p1(0).Replace("/", "･")


        ' Player 2 follows the same steps as player 1, but is prefixed with "-" instead of "_".
        If p2(0).Contains(vbCr) Then
            Dim p() As String = p2(0).Split(CChar(vbCr))
            For i As Integer = 0 To p.Length - 1
                p(i) = p(i).Replace(vbLf, "")
            Next
            p2(0) = p(0)
            p2(1) = p(1)
        End If

        If p2(0).Contains(".") Then
            If InStr(p2(0), ".") < p2(0).Length Then
                p2(0) = p2(0).Remove(0, p2(0).LastIndexOf(".") + 1)
            Else

                If p2(0).Contains(" ") Then
                    p2(0) = p2(0).Remove(p2(0).LastIndexOf(" "))
                ElseIf p2(0).Contains("　") Then
                    p2(0) = p2(0).Remove(p2(0).LastIndexOf("　"))
                End If

            End If
        End If
        p2(0) = "-" & Trim(p2(0))

        If p2(1).Length <> 0 Then
            If p2(1).Contains(".") Then p2(1) = p2(1).Remove(0, p2(1).LastIndexOf(".") + 1)
            p2(1) = "･" & Trim(p2(1))
        End If
        If p2(0).Contains("/") Then p2(0) = p2(0).Replace("/", "･")


        ' The separator is added only when the path does not already end with a backslash, which
        ' avoids a doubled "\\".
        If Strings.Right(pathname, 1) = "\" Then
            buf = pathname & Me.Text & p1(0) & p1(1) & p2(0) & p2(1) & ".txt"
        Else
            buf = pathname & "\" & Me.Text & p1(0) & p1(1) & p2(0) & p2(1) & ".txt"
        End If
        Return buf
    End Function

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Application.Exit()
    End Sub

End Class
