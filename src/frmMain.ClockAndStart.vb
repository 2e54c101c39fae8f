' Runs the match clock and the rest-interval countdown, and starts, pauses and clears a match on
' the scoreboard form. The START/STOP button switches state by its own caption. START runs
' stopWatch for match time and endcWatch for the rest interval, and it arms EndTimeChange. STOP
' stops both watches without resetting them and logs a score line through TimeRecord. Timer1_Tick
' reads both watches each tick, showing match time in TimeD offset by pClock and the interval in
' End_Time, recoloring End_Time as the limit picked by EndChange nears; EndChange, WarmFlag and
' EndTimeChange are shared between the tick and START. In import mode the same timer instead paces
' ImportFileDisp, and Text_Clear returns labels and watches to the zero state that START tests
' for.
Partial Public Class frmMain
    '---------------
    'クロック処理

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim systemTime As DateTime = DateTime.Now    'システム時刻を取得したいときに使用する
        ' Both watches are read once here, so every branch below works on the same snapshot of
        ' match time and rest-interval time.
        Dim stopTime As TimeSpan = stopWatch.Elapsed
        Dim endChangeTimeS As TimeSpan = endcWatch.Elapsed    'チェンジエンドの時間間隔計算
        ' pClock.time is an hours:minutes:seconds offset added to the match time; its text is
        ' split on colons so each part can be parsed below.
        Dim endChangeTimeH As String = pClock.time.ToLongTimeString   'チェンジエンドの経過時刻を分割
        Dim endChangeTimeParts() As String = endChangeTimeH.Split(":"c)
        Dim endChangeTime2(2) As Integer   '経過時刻を加算するための配列
        ' WarmTime is in seconds and is divided into whole minutes, e.g. 300 gives "00:05:00"; the
        ' "00" format rounds, so a length that is not a whole number of minutes is rounded.
        Dim warmUpTime As TimeSpan = TimeSpan.Parse("00:" & Format(WarmTime / 60, "00") & ":00")
        ' Remaining warm-up: with 300 seconds of warm-up and 70 elapsed this is 3:50, and it goes
        ' negative once endcWatch passes the warm-up length.
        Dim endChangeWarm As TimeSpan = warmUpTime - endChangeTimeS      'ウォームアップ終了につき標示添付非表示へ
        ' Index 0 is the interval limit in seconds and index 1 the second where the warning color
        ' starts; both stay 0 when EndChange matches no case below.
        Dim endChangeFlash(1) As Integer   'End_Time表示を点滅 #301

        ' Off during the work and on again at the end, so the next tick is counted from the end of
        ' this handler, with any Interval set below.
        Timer1.Enabled = False  '一旦ストップ
        Calender.Text = systemTime.ToLongDateString    '今日の日付を表示
        Time.Text = systemTime.ToShortTimeString     '現在の時間を表示

        ' In import mode ImportFileDisp drives the display and match time is not computed here.
        If FileMode = acsInfo.IMPORT Then
            ImportFileDisp()
        ElseIf stopWatch.IsRunning Then
            '9時間59分59秒で計算はストップしてしまう
            If endChangeTimeParts(0) = "0" AndAlso endChangeTimeParts(1) = "00" AndAlso endChangeTimeParts(2) = "00" Then   'スタート直後
                ' The text test only matches a zero offset when the long time pattern gives an
                ' unpadded hour with two-digit minutes and seconds; the raw stopwatch time is then
                ' shown.
                TimeD.Text = String.Format("{0:00}:{1:00}:{2:00}",   '周りを0で埋めるときは00として:00で表す
                    stopTime.Hours,
                    stopTime.Minutes,
                    stopTime.Seconds)
            Else    '170000から相対的に時間を計算する
                ' Offset and elapsed time are added part by part with carries: 1:59:50 plus
                ' 0:00:15 gives 65 seconds, kept as 5 with a carry, then minutes reach 60 and
                ' carry into the hour, showing 02:00:05.
                endChangeTime2(0) = Integer.Parse(endChangeTimeParts(0))
                endChangeTime2(1) = Integer.Parse(endChangeTimeParts(1))
                endChangeTime2(2) = Integer.Parse(endChangeTimeParts(2))
                If stopTime.Seconds + endChangeTime2(2) < 60 Then
                    endChangeTime2(2) += stopTime.Seconds
                Else
                    endChangeTime2(2) += stopTime.Seconds - 60
                    endChangeTime2(1) += 1
                End If
                If stopTime.Minutes + endChangeTime2(1) < 60 Then
                    endChangeTime2(1) += stopTime.Minutes
                Else
                    endChangeTime2(1) += stopTime.Minutes - 60
                    endChangeTime2(0) += 1
                End If
                ' Hours wrap at 100 to fit two digits, so 99 plus 1 shows 00; only the Hours
                ' component of the elapsed time is used, so whole days are dropped.
                If stopTime.Hours + endChangeTime2(0) < 100 Then    'うるう秒はカウントしない
                    endChangeTime2(0) += stopTime.Hours
                Else
                    endChangeTime2(0) += stopTime.Hours - 100
                End If
                TimeD.Text = String.Format("{0:00}:{1:00}:{2:00}",
                    endChangeTime2(0),
                    endChangeTime2(1),
                    endChangeTime2(2))
            End If
        End If

        ' The countdown runs only outside import mode, while endcWatch runs, the EC box is ticked
        ' and EndChange is nonzero, since EndChange is tested as a Boolean.
        If FileMode < acsInfo.IMPORT Then

            'End_Timeのカウントダウン
            If endcWatch.IsRunning AndAlso chkEC.Checked = True AndAlso EndChange Then   '自動チェンジエンド
                ' With EndChange 1, an EndChangeTime of 90 and a NumericUpDown1 value of 30, the
                ' warning starts at 60 seconds.
                If EndChange = 1 Then                           'チェンジエンド
                    endChangeFlash(0) = EndChangeTime
                    endChangeFlash(1) = CInt(endChangeFlash(0) - NumericUpDown1.Value)
                ElseIf EndChange = 2 Then                       'ポイント間
                    ' Kinds 2, 3 and 4 share a 60-second limit with the warning at PointTime.
                    endChangeFlash(0) = 60
                    endChangeFlash(1) = PointTime
                ElseIf EndChange = 3 Then                       'コートチェンジ
                    endChangeFlash(0) = 60
                    endChangeFlash(1) = PointTime
                ElseIf EndChange = 4 Then
                    endChangeFlash(0) = 60
                    endChangeFlash(1) = PointTime
                ElseIf EndChange = 5 Then                       'タイブレーク開始
                    endChangeFlash(0) = 60
                    ' The warning point of 100 lies past the 60-second limit, so the limit branch
                    ' is met before either warning branch.
                    endChangeFlash(1) = 100
                ElseIf EndChange = 6 Then                       'ウォームアップ
                    endChangeFlash(0) = WarmTime
                    ' A 300-second warm-up warns with one minute left, at 240 seconds; any other
                    ' length warns five minutes before its end, e.g. 600 warns at 300.
                    If WarmTime = 300 Then
                        endChangeFlash(1) = endChangeFlash(0) - 60
                    Else
                        endChangeFlash(1) = endChangeFlash(0) - 300
                    End If
                ElseIf EndChange = 100 Then
                    ' Kind 100 is set by the tick that ends a warm-up: a 120-second limit with the
                    ' warning at 10 seconds.
                    endChangeFlash(0) = 120
                    endChangeFlash(1) = 10
                ElseIf EndChange < 0 Then                       'セットブレーク時案内 2012.12.10
                    ' A negative EndChange marks a set break, limited by SetBreakTime and warned
                    ' NumericUpDown2.Value seconds before it.
                    endChangeFlash(0) = SetBreakTime
                    endChangeFlash(1) = CInt(endChangeFlash(0) - NumericUpDown2.Value)
                End If

                ' This branch and the one below differ only in the idle back color they test,
                ' GradientInactiveCaption here and GradientActiveCaption there, so a change to
                ' either belongs in both.
                If sysInfo.caption.Contains("XP") Then
                    'XP版はユーザーでEndTimeの色が設定されます。
                    '2分前9秒間End_Timeが白赤点滅
                    'EndChangeTimeには入っている場合はWarm_up_time通過直後から2分前から点滅
                    If WarmFlag > 0 Then '赤点滅のみ
                        'WarmFlag=100残り2分からのチェンジエンド点滅
                        If endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(0) - 2 Then
                            'EndTimeの色を赤に
                            End_Time.BackColor = Color.Red
                            ' Elapsed whole seconds are Minutes*60+Seconds, ignoring hours; with
                            ' WarmTime 300 this branch is taken at 299 seconds and shows the
                            ' remaining warm-up in red.
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeWarm.Minutes, endChangeWarm.Seconds)
                            ' EndChange 100 and WarmFlag -1 send later ticks to the count-up
                            ' branch with a 120-second limit; endcWatch restarts from zero so that
                            ' interval is timed afresh.
                            EndChange = 100
                            endcWatch.Reset()
                            Timer1.Interval = 100
                            WarmFlag = -1
                            endcWatch.Start()

                        ElseIf endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(1) - 2 Then
                            ' The yellow warning is applied only while End_Time still has the idle
                            ' color; with WarmTime 300 it starts at 239 seconds, and later ticks
                            ' only refresh the text.
                            If End_Time.BackColor = SystemColors.GradientInactiveCaption Then
                                'EndTimeの色を黄に
                                End_Time.BackColor = Color.Yellow
                                End_Time.Text = String.Format("{0:00}:{1:00}", endChangeWarm.Minutes, endChangeWarm.Seconds)
                            Else
                                End_Time.Text = String.Format("{0:00}:{1:00}", endChangeWarm.Minutes, endChangeWarm.Seconds)
                            End If
                        Else
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeWarm.Minutes, endChangeWarm.Seconds)
                        End If

                    Else                                 '小数秒の計算を行わない
                        ' Outside a warm-up End_Time counts up. At the limit, e.g. 60 seconds for
                        ' kind 2, the color is restored, EndChange becomes 0 and endcWatch is
                        ' reset, which also stops it, so later ticks skip the countdown until
                        ' START runs it again.
                        If endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(0) - 1 Then
                            '白（デフォルト）に戻す
                            If End_Time.BackColor <> SystemColors.Control Then
                                End_Time.BackColor = SystemColors.Control
                            End If
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeTimeS.Minutes, endChangeTimeS.Seconds)
                            EndChange = 0
                            endcWatch.Reset()
                            Timer1.Interval = 100
                        ElseIf EndTimeChange AndAlso endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(1) AndAlso (End_Time.BackColor = SystemColors.GradientInactiveCaption Or WarmFlag) Then
                            ' Or with the Integer WarmFlag is bitwise, so the test holds for the
                            ' idle color or any nonzero WarmFlag, such as -1 after a warm-up.
                            ' Clearing EndTimeChange stops this branch and the next one from
                            ' firing again until START sets it.
                            EndTimeChange = False
                            End_Time.BackColor = Color.Yellow
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeTimeS.Minutes, endChangeTimeS.Seconds)
                        ElseIf EndTimeChange AndAlso endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(1) - 1 AndAlso Not WarmFlag Then
                            ' Reached when elapsed equals the warning second exactly, since the
                            ' branch above takes later seconds; Not WarmFlag is bitwise and passes
                            ' unless WarmFlag is -1. With PointTime 20 the color toggles at 20
                            ' seconds.
                            EndTimeChange = False
                            If End_Time.BackColor = Color.Yellow Then
                                'EndTimeの色を白に
                                End_Time.BackColor = SystemColors.Control
                            Else
                                'EndTimeの色を黄に
                                End_Time.BackColor = Color.Yellow
                            End If
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeTimeS.Minutes, endChangeTimeS.Seconds)
                        Else
                            ' Before the warning, or after the one-shot color change, only the
                            ' elapsed text changes.
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeTimeS.Minutes, endChangeTimeS.Seconds)
                        End If
                    End If
                Else
                    'Vista以降
                    If WarmFlag > 0 Then '赤点滅のみ
                        'WarmFlag=100残り2分からのチェンジエンド点滅
                        If endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(0) - 2 Then
                            'EndTimeの色を赤に
                            End_Time.BackColor = Color.Red
                            ' Same warm-up hand-off as the XP branch: red display, kind 100,
                            ' WarmFlag -1 and a restarted endcWatch.
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeWarm.Minutes, endChangeWarm.Seconds)
                            EndChange = 100
                            endcWatch.Reset()
                            Timer1.Interval = 100
                            WarmFlag = -1
                            endcWatch.Start()
                        ElseIf endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(1) - 2 Then
                            If End_Time.BackColor = SystemColors.GradientActiveCaption Then
                                'EndTimeの色を黄に
                                End_Time.BackColor = Color.Yellow
                                End_Time.Text = String.Format("{0:00}:{1:00}", endChangeWarm.Minutes, endChangeWarm.Seconds)
                            Else
                                End_Time.Text = String.Format("{0:00}:{1:00}", endChangeWarm.Minutes, endChangeWarm.Seconds)
                            End If
                        Else
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeWarm.Minutes, endChangeWarm.Seconds)
                        End If
                    Else     '小数秒の計算を行わない
                        If endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(0) - 1 Then
                            '白（デフォルト）に戻す
                            If End_Time.BackColor <> SystemColors.Control Then
                                End_Time.BackColor = SystemColors.Control
                            End If
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeTimeS.Minutes, endChangeTimeS.Seconds)
                            EndChange = 0       'フラグを0に	2011.05.31追加
                            endcWatch.Reset()       'Stopwatchをゼロに
                            ' At a 100 ms tick each whole second is seen about ten times; the
                            ' one-shot EndTimeChange flag keeps the color branches from repeating.
                            Timer1.Interval = 100
                        ElseIf EndTimeChange AndAlso endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(1) AndAlso (End_Time.BackColor = SystemColors.GradientActiveCaption Or WarmFlag) Then
                            ' Same bitwise Or as the XP branch: the idle color or a nonzero
                            ' WarmFlag.
                            EndTimeChange = False
                            End_Time.BackColor = Color.Yellow
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeTimeS.Minutes, endChangeTimeS.Seconds)
                        ElseIf EndTimeChange AndAlso endChangeTimeS.Minutes * 60 + endChangeTimeS.Seconds > endChangeFlash(1) - 1 AndAlso Not WarmFlag Then
                            EndTimeChange = False
                            If End_Time.BackColor = Color.Yellow Then
                                'EndTimeの色を白に
                                End_Time.BackColor = SystemColors.Control
                            Else
                                'EndTimeの色を黄に
                                End_Time.BackColor = Color.Yellow
                            End If
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeTimeS.Minutes, endChangeTimeS.Seconds)
                        Else
                            End_Time.Text = String.Format("{0:00}:{1:00}", endChangeTimeS.Minutes, endChangeTimeS.Seconds)
                        End If
                    End If

                End If

            End If
        End If

        Timer1.Enabled = True   '再びスタート
    End Sub
    ''' <summary>
    ''' Resets the scoreboard for a new match; restart True keeps the player names, while the
    ''' default False clears them.
    ''' </summary>
    Private Sub Text_Clear(Optional ByVal restart As Boolean = False)
        ' Flipping Checked here and forcing it to True below leaves the box checked while raising
        ' CheckedChanged at least once, whatever its earlier state.
        chkEC.Checked = Not chkEC.Checked
        Previous1_1.Text = ""
        Previous1_2.Text = ""
        Previous1_3.Text = ""
        Previous1_4.Text = ""
        Previous2_1.Text = ""
        Previous2_2.Text = ""
        Previous2_3.Text = ""
        Previous2_4.Text = ""
        Previous1_1.BackColor = SystemColors.Control
        Previous1_2.BackColor = SystemColors.Control
        Previous1_3.BackColor = SystemColors.Control
        Previous1_4.BackColor = SystemColors.Control
        Previous2_1.BackColor = SystemColors.Control
        Previous2_2.BackColor = SystemColors.Control
        Previous2_3.BackColor = SystemColors.Control
        Previous2_4.BackColor = SystemColors.Control

        SetCount1.Text = ""
        SetCount2.Text = ""
        GameCount1.Text = ""
        GameCount2.Text = ""
        SetCount1.BackColor = SystemColors.Control
        SetCount2.BackColor = SystemColors.Control
        GameCount1.BackColor = SystemColors.Control
        GameCount2.BackColor = SystemColors.Control

        Points1.Text = ""
        Points2.Text = ""

        ' The T labels are hidden and emptied; STOP writes them after the set scores, pairing T1n
        ' with T2n.
        Label13.Visible = False
        T11.Visible = False
        T12.Visible = False
        T13.Visible = False
        T14.Visible = False
        T15.Visible = False
        T21.Visible = False
        T22.Visible = False
        T23.Visible = False
        T24.Visible = False
        T25.Visible = False
        T11.Text = ""
        T12.Text = ""
        T13.Text = ""
        T14.Text = ""
        T15.Text = ""
        T21.Text = ""
        T22.Text = ""
        T23.Text = ""
        T24.Text = ""
        T25.Text = ""

        Points1.BackColor = SystemColors.Control
        Points2.BackColor = SystemColors.Control

        ' "00:00:00" is the zero state that START and STOP test to tell a fresh match from a
        ' paused one.
        TimeD.Text = "00:00:00"
        stopWatch.Reset()
        ' A running warm-up (WarmFlag nonzero) keeps its End_Time display and endcWatch, so
        ' clearing the score does not cut its countdown.
        If WarmFlag = 0 Then
            End_Time.Text = "00:00"
            endcWatch.Reset()
            End_Time.BackColor = SystemColors.Control
        End If
        btnSTART.Enabled = True
        chkEC.Checked = True
        chk2UP.Enabled = True

        Label2.ForeColor = SystemColors.ControlText
        Label2.BorderStyle = BorderStyle.None

        If restart = False Then
            'Clear時はPLAYER表示もクリアする
            PLAYER1.Text = ""
            PLAYER2.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' START and STOP share this button, told apart by its caption; both player names must be
    ''' filled first.
    ''' </summary>
    Private Sub btnSTART_Click(sender As Object, e As EventArgs) Handles btnSTART.Click
        Dim ChangeEndInfo As SByte()
        Dim SetGameTotal As SByte '//2013.02/26 追加

        ' Game counts of the current set; an empty GameCount1 counts as 0-0, otherwise CByte
        ' converts the label text.
        ReDim ChangeEndInfo(1)  'ゲーム数の保存用
        If GameCount1.Text = "" Then  '0-0
            ChangeEndInfo(0) = 0
            ChangeEndInfo(1) = 0
        Else
            ChangeEndInfo(0) = CByte(GameCount1.Text)
            ChangeEndInfo(1) = CByte(GameCount2.Text)
        End If

        If Not PLAYER1.Text.Length = 0 AndAlso Not PLAYER2.Text.Length = 0 Then
            If btnSTART.Text = "START" Then
                ' ServePstn 0 means no end has been chosen, so nothing starts.
                If ServePstn = 0 Then   'A/B際目何れかを押していない時
                    MessageBox.Show("「ツール」メニューの「プレイヤー」か「オプション」で" & vbNewLine _
                                          & "エンドを設定して下さい。", "注意", MessageBoxButtons.OK,
                                  MessageBoxIcon.Exclamation)
                Else
                    'ボタン等の配置
                    If FileMode < acsInfo.IMPORT Then
                        Timer1.Interval = 100
                        btnADD_T.Enabled = True
                        btnADD_B.Enabled = True
                        rdoSUB_N.Enabled = True
                        rdoSUB_T.Enabled = True
                        rdoSUB_B.Enabled = True

                        ' Or with the Integer WarmFlag is bitwise: a fresh match, or a start with
                        ' a warm-up pending, resets endcWatch and begins a between-points interval
                        ' (EndChange 2); resuming mid-match keeps the elapsed rest time and
                        ' interval kind.
                        If TimeD.Text = "00:00:00" Or WarmFlag Then
                            WarmFlag = 0
                            endcWatch.Reset()       'ストップウォッチをゼロに
                            End_Time.BackColor = SystemColors.Control  '白色
                            EndChange = 2                    'ポイント間
                        End If
                        ' STOP only stops the watches, so Start continues from their elapsed time;
                        ' EndTimeChange re-arms the one-shot color change in Timer1_Tick.
                        endcWatch.Start()   '時間計測開始：エンドチェンジ用
                        EndTimeChange = True
                        stopWatch.Start()   '時間計測開始：ゲームの時間計測
                        ' KeyPreview lets the form see key presses before the focused control
                        ' while a game runs; STOP turns it off.
                        Me.KeyPreview = True
                        btnLet.Visible = True
                        btnFault.Visible = True
                        btnFcancel.Visible = True
                        Label15.Visible = True
                        btnTime1.Visible = True
                        btnCode1.Visible = True
                        Label16.Visible = True
                        btnTime2.Visible = True
                        btnCode2.Visible = True
                    Else
                        ImportFileDisp()
                        ' In import mode the tick replays data: a NumericUpDown2 value of 5 gives
                        ' 500 ms, each tick calling ImportFileDisp.
                        Timer1.Interval = CInt(NumericUpDown2.Value * 100)
                        Timer1.Enabled = True
                    End If

                    '次のゲームの標示
                    '委員会からの要請
                    Label2.ForeColor = SystemColors.ControlText   '次のゲームの標示を灰に
                    Label2.BorderStyle = BorderStyle.None
                    btnReStart.Enabled = True
                    ' STOP sets this caption back to WARMup and shows the warm-up panel again.
                    btnReStart.Text = "RESTART"    'Restart_Click内で処理させる
                    Panel1.Visible = False
                    rdoWarm1.Visible = False
                    rdoWarm2.Visible = False
                    ToolTip1.SetToolTip(btnReStart, "Game Restart")
                    chkBackColor.Visible = True
                    chkTieBreak.Visible = True
                    FileMenuItem.Enabled = False
                    ToolMenuItem.Enabled = False

                    btnSTART.Text = "STOP"
                    chk2UP.Enabled = False
                    chkEC_Synchro()

                    '単純なリスタートの場合、0-0に設定する
                    If Points1.Text = "" And Points2.Text = "" Then
                        ' Points are set to 0-0 only when both are empty, so a resume keeps the
                        ' current points.
                        Points1.BackColor = SystemColors.Window   '白色
                        Points1.ForeColor = SystemColors.Window   '白色
                        Points1.Text = "0"    '黒数字で表示
                        Points2.BackColor = SystemColors.Window   '白色
                        Points2.ForeColor = SystemColors.Window   '白色
                        Points2.Text = "0"        '黒数字で表示
                        Points1.TextAlign = ContentAlignment.MiddleCenter    'ギャップ防止
                        Points1.Font = New Font("Microsoft Sans Serif", 139.0!)  '少し小さくした
                        Points2.TextAlign = ContentAlignment.MiddleCenter    'ギャップ防止
                        Points2.Font = New Font("Microsoft Sans Serif", 139.0!)  '少し小さくした
                        rdoSUB_N.Checked = True       'ボランティア用追加
                    End If

                    '//////2013.02.26 追加 ↓ここから
                    '各エンドに益の際のゲーム数カウントと最終調整音
                    Select Case ServePstn
                        Case 1, 2 'A/B際
                            ' Only the pictures of the chosen end pair are repainted; ServePstn
                            ' values other than 1 to 4 repaint none.
                            PictureBox1.Refresh()
                            PictureBox2.Refresh()
                        Case 3, 4 'B/C際'コードにすると同じことを行うとアドバイスがあった
                            PictureBox3.Refresh()
                            PictureBox4.Refresh()
                    End Select
                    Message.BackColor = SystemColors.Control
                    Message.ForeColor = SystemColors.ControlText
                    ' Mod 2 is tested as a Boolean: an odd total such as 3-2 leaves the message
                    ' empty, an even one such as 0-0 or 2-2 announces an end change after the next
                    ' game.
                    SetGameTotal = ChangeEndInfo(0) + ChangeEndInfo(1)
                    If SetGameTotal Mod 2 Then
                        Message.Text = ""
                    Else
                        Message.Text = "次のゲームの後、エンド・チェンジです。"
                    End If

                    '2014_01_23追加
                    Dim MatchGameCount As Integer
                    ' With NewBall 7 and both offsets 0, (count+1-7) Mod 9 is 0 at game counts 6,
                    ' 15, 24; a negative remainder such as -6 at count 0 does not match.
                    MatchGameCount = GameCount_Calculator()
                    If NewBall > 0 Then

                        If (MatchGameCount + 1 - OffsetGameCount - ReStartGameCount - NewBall) Mod (NewBall + 2) = 0 Then
                            Message.Text &= "（次のゲーム間でニューボールに交換します）"
                        End If
                    End If

                End If
            ElseIf btnSTART.Text = "STOP" Then
                If FileMode < acsInfo.IMPORT Then

                    Dim scoreInfo As String
                    ' Fields are space separated in a fixed order: serve end, sets, games, four
                    ' previous set scores and five T values paired by player, then points; an
                    ' empty label still adds its separator.
                    scoreInfo = ServePstn & " " _
                        & SetCount1.Text & " " _
                        & SetCount2.Text & " " _
                        & GameCount1.Text & " " _
                        & GameCount2.Text & " " _
                        & Previous1_1.Text & " " _
                        & Previous2_1.Text & " " _
                        & Previous1_2.Text & " " _
                        & Previous2_2.Text & " " _
                        & Previous1_3.Text & " " _
                        & Previous2_3.Text & " " _
                        & Previous1_4.Text & " " _
                        & Previous2_4.Text & " " _
                        & T11.Text & " " _
                        & T21.Text & " " _
                        & T12.Text & " " _
                        & T22.Text & " " _
                        & T13.Text & " " _
                        & T23.Text & " " _
                        & T14.Text & " " _
                        & T24.Text & " " _
                        & T15.Text & " " _
                        & T25.Text & " " _
                        & Points1.Text & " " _
                        & Points2.Text

                    ' The last score field is 0 in a tie-break and DeuceCount otherwise.
                    If TieBreak Then
                        scoreInfo = scoreInfo & " 0"
                    Else
                        scoreInfo = scoreInfo & " " & DeuceCount.ToString
                    End If

                    ' A or B follows PLAYER1's back color; NewBall, ReStartGameCount and
                    ' OffsetGameCount, the inputs of the new-ball test in START, are appended.
                    If PLAYER1.BackColor = SystemColors.Window Then
                        TimeRecord("*", "STOP B " & scoreInfo & " " & NewBall.ToString() & " " & ReStartGameCount.ToString() & " " & OffsetGameCount.ToString())
                    Else
                        TimeRecord("*", "STOP A " & scoreInfo & " " & NewBall.ToString() & " " & ReStartGameCount.ToString() & " " & OffsetGameCount.ToString())
                    End If
                End If

                ' Label2 is highlighted only when match time has run, marking a pause mid-match.
                If TimeD.Text <> "00:00:00" Then
                    Label2.ForeColor = Color.Orange
                    Label2.BorderStyle = BorderStyle.Fixed3D
                End If

                btnADD_T.Enabled = False
                btnADD_B.Enabled = False
                rdoSUB_N.Enabled = False
                rdoSUB_T.Enabled = False
                rdoSUB_B.Enabled = False

                ' Stop keeps elapsed times, so a later START continues both watches unless it
                ' resets endcWatch.
                stopWatch.Stop()    '時間計測終了(WatchのTimeを撮り直した時は新規での計測)
                endcWatch.Stop()    '時間計測終了(一時中断のため終了できない)
                Me.KeyPreview = False
                FileMenuItem.Enabled = True
                btnSTART.Text = "START"
                chk2UP.Enabled = True
                chkEC_Synchro()
                If FileMode < acsInfo.IMPORT Then
                    If FileMode < acsInfo.EXPORT Then
                        インポートToolStripMenuItem.Enabled = True
                    End If
                    ' The export item is enabled only when LicenseKey is 1.
                    If LicenseKey = 1 Then
                        エクスポートToolStripMenuItem.Enabled = True
                    End If

                    If TimeD.Text = "00:00:00" Then    'START直後の中断のみツールメニュー使用可
                        ToolMenuItem.Enabled = True
                    End If
                    Message.BackColor = SystemColors.Control
                    Message.ForeColor = SystemColors.ControlText
                    Message.Text = "ゲームの再開と同時にスタートボタンをクリックして下さい。"

                    btnLet.Visible = False
                    btnFault.Visible = False
                    btnFcancel.Visible = False
                    Label15.Visible = False
                    btnTime1.Visible = False
                    btnCode1.Visible = False
                    Label16.Visible = False
                    btnTime2.Visible = False
                    btnCode2.Visible = False

                    ' Pausing restores the warm-up controls on the restart button and panel.
                    btnReStart.Text = "WARMup"
                    Panel1.Visible = True
                    rdoWarm1.Visible = True
                    rdoWarm2.Visible = True
                    ToolTip1.SetToolTip(btnReStart, "Warm up Time")
                    chkBackColor.Visible = False
                    chkTieBreak.Visible = False
                Else
                    インポートToolStripMenuItem.Enabled = True
                    ToolMenuItem.Enabled = False
                    ' In import mode STOP halts the replay timer; START enables it again.
                    Timer1.Enabled = False
                    Message.BackColor = SystemColors.Control
                    Message.ForeColor = SystemColors.ControlText
                    Message.Text = "表示を再開する場合はスタートボタンをクリックして下さい。"
                End If
                ' In export mode each STOP writes the log file.
                If FileMode = acsInfo.EXPORT Then
                    LogFileMake()
                End If
            End If
        Else
            MessageBox.Show("プレイヤーの登録後でなければスタートできません。", "注意",
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

End Class
