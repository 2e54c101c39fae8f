' Moves a tennis scoreboard form forward when a game is won. INCREMENT adds a game to the top or
' bottom count and decides from GameC, chk2UP and the TieBreak flag whether the set is over.
' Outside IMPORT modes it asks for confirmation, then hands off to Set_Break_Service_Court or
' Game_Break_Service_Court. Those routines update the set counts, the serve position in ServePstn,
' the end-change timing state and the message line, and they log labelled entries through
' TimeRecord. GameCount_Calculator totals games across the Previous columns that
' Set_PreviousSetCount fills, and CheckTotalGameCount uses that total for the new-ball notice
' before Break_Server swaps the player highlight.
Option Explicit On

Partial Public Class frmMain

    ''' <summary>
    ''' セット・ブレイク、マッチの時の処理
    ''' </summary>
    ''' <param name="g1"></param>
    ''' <param name="g2"></param>
    Private Sub Set_Break_Service_Court(ByVal g1 As SByte, ByVal g2 As SByte)

        ' Runs when a set has been won, with final games g1 (top) and g2 (bottom). It credits the
        ' set and archives the set's game score. Then it either closes the match or prepares the
        ' serve position, end-change state and log entry for the next set.
        Dim AdSet(1) As SByte
        Dim SetCount(1) As SByte
        Dim side As Byte
        Dim SetN As String

        ' When end-change timing is on and FileMode is below IMPORT, every set break starts the
        ' end-change stopwatch with EndChange -1, and Timer1 drops to 10 ms while it runs. In
        ' IMPORT or later modes the option is switched off instead.
        If chkEC.Checked = True Then

            If FileMode < acsInfo.IMPORT Then
                'エンドチェンジ処理
                EndChange = -1
                endcWatch.Start()
                EndTimeChange = True
                If sysInfo.caption.Contains("XP") Then
                    End_Time.BackColor = SystemColors.GradientInactiveCaption
                Else
                    End_Time.BackColor = SystemColors.GradientActiveCaption
                End If
                Timer1.Interval = 10
            Else
                chkEC.Checked = False
            End If
        End If

        ' Before the first set is won the set boxes are blank, so they are shown and zeroed here
        ' to give CByte a number to parse.
        If SetCount1.Text = vbNullString Then
            SetCount1.BackColor = SystemColors.Window
            SetCount2.BackColor = SystemColors.Window
            SetCount1.Text = "0"
            SetCount2.Text = "0"
        End If

        SetCount(0) = CByte(SetCount1.Text)
        SetCount(1) = CByte(SetCount2.Text)

        ' The side with more games takes the set. Equal games would credit the bottom side, but
        ' INCREMENT only calls here after its lead check has passed.
        If g1 > g2 Then
            SetCount(0) += 1
            side = 1
            SetCount1.Text = CStr(SetCount(0))
        Else
            SetCount(1) += 1
            side = 2
            SetCount2.Text = CStr(SetCount(1))
        End If

        'ゲームポイント退避
        Set_PreviousSetCount(SetCount(0) + SetCount(1))

        ' Set_PreviousSetCount has to run before this clear because it copies GameCount1/2 into
        ' the column for the set just finished. From the fifth set on the boxes are kept, because
        ' that routine stores only tie-break points for a fifth set.
        If (SetCount(0) + SetCount(1) < 5) = True Then
            GameCount1.BackColor = SystemColors.Control
            GameCount2.BackColor = SystemColors.Control
            GameCount1.Text = vbNullString
            GameCount2.Text = vbNullString
        End If

        '2016/12/08
        'タイブレーク・チェックボックスの活性化、初期化
        chkTieBreak.Checked = False
        chkTieBreak.Enabled = True
        '2016/12/08

        If (SetCount(0) = ((SetC - 1) / 2) + 1) Or (SetCount(1) = ((SetC - 1) / 2) + 1) Then
            ' Reaching here means one side has a majority of SetC sets, (SetC-1)/2+1: 3 for SetC
            ' 5, 2 for SetC 3. The clocks stop, the point boxes are cleared to Control colour,
            ' scoring controls are disabled and ServePstn becomes 0.
            stopWatch.Stop()
            Points1.Text = vbNullString
            Points2.Text = vbNullString
            Points1.BackColor = SystemColors.Control
            Points2.BackColor = SystemColors.Control
            PLAYER1.BackColor = SystemColors.Window
            PLAYER2.BackColor = SystemColors.Window
            Message.BackColor = SystemColors.Control
            Message.ForeColor = SystemColors.ControlText
            btnADD_T.Enabled = False
            btnADD_B.Enabled = False
            rdoSUB_N.Enabled = False
            rdoSUB_T.Enabled = False
            rdoSUB_B.Enabled = False
            ServePstn = 0
            'エンドチェンジフラグ OFF
            EndChange = 0
            endcWatch.Reset()
            End_Time.BackColor = SystemColors.Control
            ' Timer1 returns to its 100 ms interval because end-change timing has been reset.
            Timer1.Interval = 100
            btnSTART.Text = "START"
            btnSTART.Enabled = False
            ' With KeyPreview off, the form no longer sees keystrokes before the focused control
            ' does.
            Me.KeyPreview = False
            Message.Text = Make_Status(side, "Game set and Match", SetCount(0), SetCount(1))
            'ファイルモードがオフ時のみ　2012/01/09
            If FileMode < acsInfo.IMPORT Then
                ' The match result is logged with the "$" marker only outside IMPORT modes. EXPORT
                ' mode, which ranks below IMPORT, also runs LogFileMake, and the in-match buttons
                ' are hidden.
                TimeRecord("$", "MATCH")
                '履歴リセットタイマのRESET
                If FileMode = acsInfo.EXPORT Then
                    LogFileMake()
                End If
                btnLet.Visible = False
                btnFault.Visible = False
                btnFcancel.Visible = False
                Label15.Visible = False
                btnTime1.Visible = False
                btnCode1.Visible = False
                Label16.Visible = False
                btnTime2.Visible = False
                btnCode2.Visible = False
            End If
            'Matchフラグ ON
            Label2.ForeColor = Color.Orange
            ' The file and import menus are re-enabled. The tools menu is re-enabled only outside
            ' IMPORT modes, and export only when LicenseKey is 1.
            Label2.BorderStyle = BorderStyle.Fixed3D
            FileMenuItem.Enabled = True
            インポートToolStripMenuItem.Enabled = True
            If FileMode < acsInfo.IMPORT Then
                ToolMenuItem.Enabled = True
                If LicenseKey = 1 Then
                    エクスポートToolStripMenuItem.Enabled = True
                End If
            End If

            ' If CombinationForm is still alive, the board is repainted and SetPointNowGame runs.
            ' The UI thread then sleeps 1.5 s, blocking input, before that form is activated.
            If CombinationForm.IsDisposed = False Then
                Me.Refresh()
                SetPointNowGame()
                System.Threading.Thread.Sleep(1500)
                CombinationForm.Activate()
                '戦績ウィンドウ表示
            End If
        Else
            ' The match continues. An odd game total in the finished set, such as 6-3, keeps the
            ' serve in the same ServePstn pair at its first position (1 or 3). An even total, such
            ' as 6-4, moves it to the other pair.
            If (g1 + g2) Mod 2 Then
                If TieBreak = True Then
                    ' In a tie-break the last point is taken off the larger score (7-5 becomes
                    ' 6-5) before TieReplaceServer runs, so the server comes from the score before
                    ' that point. The pair is then chosen by whether pTieBreak(0) equals
                    ' pTieBreak(1).
                    AdSet(0) = CSByte(Points1.Text)
                    AdSet(1) = CSByte(Points2.Text)

                    If AdSet(0) > AdSet(1) Then
                        AdSet(0) -= 1
                    Else
                        AdSet(1) -= 1
                    End If

                    TieReplaceServer(AdSet(0), AdSet(1))
                    Select Case ServePstn
                        Case 1, 2
                            If pTieBreak(0) = pTieBreak(1) Then
                                ServePstn = 1
                            Else
                                ServePstn = 3
                            End If
                        Case 3, 4
                            If pTieBreak(0) = pTieBreak(1) Then
                                ServePstn = 3
                            Else
                                ServePstn = 1
                            End If
                    End Select
                Else
                    Select Case ServePstn
                        Case 1, 2
                            ServePstn = 1
                        Case 3, 4
                            ServePstn = 3
                    End Select
                End If

                Message.BackColor = Color.Yellow
                Message.ForeColor = SystemColors.ControlText
                Message.Text = "セット・ブレイクです。（エンド・チェンジを行なって下さい）"
            Else

                Select Case ServePstn
                    Case 1, 2
                        ServePstn = 3
                    Case 3, 4
                        ServePstn = 1
                End Select
                Message.BackColor = SystemColors.Control
                Message.ForeColor = SystemColors.ControlText
                Message.Text = "セット・ブレイクです。（エンド・チェンジは行ないません）"
            End If
            'ファイルモードがオフ時のみ　2012/01/09
            If FileMode < acsInfo.IMPORT Then
                ' The log label names the set about to start: finished sets plus one. After sets
                ' 1-1 it reads "3rd SET - 1st GAME", and 4 or 5 take the "th" suffix.
                SetN = "SET"
                Select Case SetCount(0) + SetCount(1) + 1
                    Case 2
                        SetN = "2nd SET - 1st GAME"
                    Case 3
                        SetN = "3rd SET - 1st GAME"
                    Case Else
                        SetN = CStr(SetCount(0) + SetCount(1) + 1) & "th SET - 1st GAME"
                End Select

                TimeRecord("*", SetN)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ゲーム・ブレイクの時の処理
    ''' </summary>
    ''' <param name="g1"></param>
    ''' <param name="g2"></param>
    Private Sub Game_Break_Service_Court(ByVal g1 As SByte, ByVal g2 As SByte)

        ' Runs after a game that did not end the set, with the new game scores g1 and g2. It picks
        ' the serve position and end-change state for the next game, may add a new-ball notice,
        ' and logs the next game's label.
        Dim Mch As String
        Dim GameN As String

        ' An odd game total in the set (1, 3, 5 ...) is an end change, so ServePstn stays in its
        ' pair at position 1 or 3. With the option on, the first game sets EndChange 3 and turns
        ' the timer box yellow, and later odd totals set EndChange 1.
        If (g1 + g2) Mod 2 Then
            Message.BackColor = SystemColors.Control
            Message.ForeColor = SystemColors.ControlText
            Message.Text = "エンド・チェンジです。"
            Select Case ServePstn
                Case 1, 2
                    ServePstn = 1
                Case 3, 4
                    ServePstn = 3
            End Select
            If chkEC.Checked = True Then

                If FileMode < acsInfo.IMPORT Then

                    If g1 + g2 > 1 Then
                        '2015/03/16
                        If sysInfo.caption.Contains("XP") Then
                            End_Time.BackColor = SystemColors.GradientInactiveCaption
                        Else
                            End_Time.BackColor = SystemColors.GradientActiveCaption
                        End If
                        EndChange = 1
                    ElseIf g1 + g2 = 1 Then
                        If FileMode < acsInfo.IMPORT Then
                            EndChange = 3
                        End If
                        End_Time.BackColor = Color.Yellow
                    Else
                        EndChange = 2
                    End If
                    'タイマスタート
                    endcWatch.Start()
                    ' The end-change stopwatch and the 10 ms timer start for every odd total while
                    ' the option is on and FileMode is below IMPORT.
                    EndTimeChange = True
                    Timer1.Interval = 10
                Else
                    chkEC.Checked = False
                End If
            End If

        Else
            ' On even totals the message warns of an end change after the next game and ServePstn
            ' moves to the other pair. Outside IMPORT modes, EndChange 4 and a yellow timer box
            ' mark that state.
            Message.BackColor = SystemColors.Control
            Message.ForeColor = SystemColors.ControlText
            Message.Text = "次のゲームの後、エンド・チェンジです。"
            Select Case ServePstn
                Case 1, 2
                    ServePstn = 3
                Case 3, 4
                    ServePstn = 1
            End Select
            If FileMode < acsInfo.IMPORT Then
                EndChange = 4
                End_Time.BackColor = Color.Yellow
            End If
        End If

        Dim TotalGames, OldGameC As Integer

        ' INCREMENT has already stored the new game, so this total includes it.
        TotalGames = GameCount_Calculator()

        ' This looks one game ahead of CheckTotalGameCount by adding 1. With NewBall 7 and no
        ' offsets, a total of 6 gives (7-7) Mod 9 = 0, so the notice of a change at the next break
        ' appears. At a total of 7, CheckTotalGameCount then shows "New balls, Please."
        If NewBall > 0 Then
            OldGameC = TotalGames + 1 - OffsetGameCount - ReStartGameCount
            If (OldGameC - NewBall) Mod (NewBall + 2) = 0 Then
                Message.Text = Message.Text & "（次のゲーム間でニューボールに交換します）"
            End If
        End If

        'ファイルモードがオフ時のみ　2012/01/09
        If FileMode < acsInfo.IMPORT Then
            ' The log label is the number of the game about to start in this set, so 3-2 gives
            ' "6th GAME". Labels are written only outside IMPORT modes.
            Mch = "GAME"
            Select Case g1 + g2 + 1
                Case 2
                    Mch = "2nd GAME"
                Case 3
                    Mch = "3rd GAME"
                Case Else
                    Mch = CStr(g1 + g2 + 1) & "th GAME"
            End Select

            GameN = Mch
            TimeRecord("*", GameN)
        End If
    End Sub

    ''' <summary>
    ''' セット・ブレイクやゲーム・ブレイク後のサーバー側WIDTHを入れ替え
    ''' </summary>
    Private Sub Break_Server(Optional ByVal [tie] As Boolean = False)

        ' Moves the highlight colour between the PLAYER labels. Captions containing XP use
        ' GradientInactiveCaption; otherwise the colour is ChangeColor when chkBackColor is
        ' ticked, else GradientActiveCaption. The tie argument lets a caller that has already
        ' cleared TieBreak still reach the tie-break branch, and TieBreak is restored afterwards.
        Dim tie_mode As Boolean = False

        tie_mode = TieBreak

        If tie = True Then
            TieBreak = True
        End If

        ' After a tie-break the highlight is set from pTieBreak(0) rather than toggled: 1
        ' highlights PLAYER2, and any other value highlights PLAYER1. Both pTieBreak entries are
        ' then zeroed.
        If TieBreak = True Then
            If sysInfo.caption.Contains("XP") Then
                If pTieBreak(0) = 1 Then
                    PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                    PLAYER1.BackColor = SystemColors.Window
                Else
                    PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                    PLAYER2.BackColor = SystemColors.Window
                End If
            Else
                If pTieBreak(0) = 1 Then
                    If chkBackColor.Checked = True Then
                        PLAYER2.BackColor = ChangeColor
                    Else
                        PLAYER2.BackColor = SystemColors.GradientActiveCaption
                    End If
                    PLAYER1.BackColor = SystemColors.Window
                Else
                    If chkBackColor.Checked = True Then
                        PLAYER1.BackColor = ChangeColor
                    Else
                        PLAYER1.BackColor = SystemColors.GradientActiveCaption
                    End If
                    PLAYER2.BackColor = SystemColors.Window
                End If
            End If
            pTieBreak(0) = 0
            pTieBreak(1) = 0
        Else
            ' Outside a tie-break the highlight moves to the other label. The XP test asks whether
            ' PLAYER1 has the highlight colour. The other test asks whether PLAYER1 is plain
            ' Window, so any other colour there counts as highlighted.
            If sysInfo.caption.Contains("XP") Then
                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                    PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                    PLAYER1.BackColor = SystemColors.Window
                Else
                    PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                    PLAYER2.BackColor = SystemColors.Window
                End If
            Else
                If PLAYER1.BackColor = SystemColors.Window Then
                    If chkBackColor.Checked = True Then
                        PLAYER1.BackColor = ChangeColor
                    Else
                        PLAYER1.BackColor = SystemColors.GradientActiveCaption
                    End If
                    PLAYER2.BackColor = SystemColors.Window
                Else
                    If chkBackColor.Checked = True Then
                        PLAYER2.BackColor = ChangeColor
                    Else
                        PLAYER2.BackColor = SystemColors.GradientActiveCaption
                    End If
                    PLAYER1.BackColor = SystemColors.Window
                End If
            End If
        End If

        If tie = True Then
            TieBreak = tie_mode
        End If

    End Sub

    ''' <summary>
    ''' ゲーム数を算出する
    ''' </summary>
    ''' <returns></returns>
    Private Function GameCount_Calculator() As Integer
        ' Returns the games played in the match so far: the two current GameCount boxes plus the
        ' Previous columns of each finished set, with blank boxes counted as 0. For example, sets
        ' 1-1 with previous sets 6-4 and 3-6 and a current 2-1 give 3+10+9 = 22.
        Dim setgamecount As SByte
        Dim SetCou As Integer

        '各セットごとのゲーム数を足し込む
        If SetCount1.Text = vbNullString Then
            setgamecount = 0
        Else
            setgamecount = CSByte(SetCount1.Text) + CSByte(SetCount2.Text)
        End If

        If GameCount1.Text = vbNullString Then
            SetCou = 0
        Else
            SetCou = CInt(GameCount1.Text) + CInt(GameCount2.Text)
        End If

        ' The number of finished sets picks how many Previous columns are added, up to four. Any
        ' other count adds none.
        Select Case setgamecount
            Case 1
                SetCou += CInt(Previous1_1.Text) + CInt(Previous2_1.Text)
            Case 2
                SetCou += CInt(Previous1_1.Text) + CInt(Previous2_1.Text) + CInt(Previous1_2.Text) + CInt(Previous2_2.Text)
            Case 3
                SetCou += CInt(Previous1_1.Text) + CInt(Previous2_1.Text) + CInt(Previous1_2.Text) + CInt(Previous2_2.Text) + CInt(Previous1_3.Text) + CInt(Previous2_3.Text)
            Case 4
                SetCou += CInt(Previous1_1.Text) + CInt(Previous2_1.Text) + CInt(Previous1_2.Text) + CInt(Previous2_2.Text) + CInt(Previous1_3.Text) + CInt(Previous2_3.Text) + CInt(Previous1_4.Text) + CInt(Previous2_4.Text)
        End Select
        Return SetCou
    End Function

    ''' <summary>
    ''' 総ゲーム数のカウントチェックとメッセージ表示
    ''' </summary>
    Private Sub CheckTotalGameCount(Optional ByVal [restart] As Boolean = False)

        ' Shows or hides the "New balls, Please." label (Label13) from the match game total. A
        ' restart call only stores the current total in ReStartGameCount, which later counts
        ' subtract, and OffsetGameCount shifts the schedule further.
        Dim cnt As Integer
        Dim NB_Pstn As Integer

        'FileMode解除時、ゲームが継続中でもニューボール表示を行なわない
        If FileMode < acsInfo.IMPORT AndAlso Me.ListBox1.Items(Me.ListBox1.Items.Count - 1).Contains("MATCH") Then
            ' No notice appears once the log marks the match as finished. Outside IMPORT modes the
            ' last ListBox1 entry is checked; in IMPORT mode it is the entry after TimeCount.
            Label13.Visible = False
        ElseIf FileMode = acsInfo.IMPORT AndAlso Me.ListBox1.Items(TimeCount + 1).Contains("MATCH") Then
            '履歴リセット時、ゲームが継続中でもニューボール表示を行なわない
            Label13.Visible = False
        Else

            cnt = GameCount_Calculator()

            If NewBall > 0 Then
                If restart = True Then
                    ReStartGameCount = cnt
                Else
                    ' Same schedule as in Game_Break_Service_Court without the look-ahead: with
                    ' NewBall 7, totals 7, 16 and 25 give 0. Below NewBall the difference is
                    ' negative and VB Mod keeps the sign, so it cannot reach 0 there.
                    NB_Pstn = (cnt - OffsetGameCount - ReStartGameCount - NewBall) Mod (NewBall + 2)
                    '指定した間隔でニュー・ボール
                    If NB_Pstn = 0 Then
                        ' If a due change falls during a tie-break, no notice is shown and
                        ' OffsetGameCount grows by 2, which pushes this and later changes two
                        ' games on. With NewBall 7, a change due at 16 next matches at 18. Outside
                        ' a tie-break the label appears only when DeuceCount is 1.
                        If TieBreak = True Then
                            OffsetGameCount += 2
                        Else
                            If DeuceCount = 1 Then
                                Label13.ForeColor = Color.OrangeRed
                                Label13.Text = "New balls, Please."
                                Label13.Visible = True
                            End If
                        End If
                    Else
                        Label13.Visible = False
                    End If
                End If
            Else
                Label13.Visible = False
            End If

        End If

    End Sub


    ''' <summary>
    ''' ボタンクリックによるインクリメント処理
    ''' </summary>
    ''' <param name="side"></param>
    ''' <remarks></remarks>
    Private Sub INCREMENT(ByVal side As String)
        ' Handles a game won by side "TOP" or "BTM". It adds the game, decides whether the set is
        ' over, and confirms with the user outside IMPORT modes, undoing everything on Cancel.
        ' Otherwise it passes the new game scores to the set-break or game-break routine and
        ' resets the point display.
        Dim side_of As Byte
        Dim check As Boolean 'チェックスコアー存在フラグ
        Dim WinGames As Byte    '混み設定
        Dim Game(1) As SByte
        Dim tie_mode As Boolean = True

        ' WinGames starts as GameC and becomes 1 in a tie-break. tie_mode keeps the incoming
        ' TieBreak because TieBreak is cleared before Break_Server runs.
        WinGames = GameC
        tie_mode = TieBreak

        If GameCount1.Text = vbNullString Then
            GameCount1.BackColor = SystemColors.Window
            GameCount2.BackColor = SystemColors.Window
            GameCount1.Text = "0"
            GameCount2.Text = "0"
        End If

        Game(0) = CByte(GameCount1.Text)
        Game(1) = CByte(GameCount2.Text)

        ' A side other than "TOP" or "BTM" changes no count and leaves side_of at 0.
        Select Case side
            Case "TOP"
                Game(0) += 1
                side_of = 1
                GameCount1.Text = CStr(Game(0))
            Case "BTM"
                Game(1) += 1
                side_of = 2
                GameCount2.Text = CStr(Game(1))
        End Select

        '2014/04/30
        If TieBreak = True Then
            ' During a tie-break both point digits take the Window colour. Otherwise, with
            ' Srvcolor on outside IMPORT modes, the digits of the side whose PLAYER label is
            ' highlighted take the highlight colour, and the other side gets Window.
            Points1.ForeColor = SystemColors.Window
            Points2.ForeColor = SystemColors.Window
        Else
            If FileMode < acsInfo.IMPORT AndAlso Srvcolor = True Then
                If sysInfo.caption.Contains("XP") Then
                    If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                        Points1.ForeColor = SystemColors.GradientInactiveCaption
                        Points2.ForeColor = SystemColors.Window
                    Else
                        Points1.ForeColor = SystemColors.Window
                        Points2.ForeColor = SystemColors.GradientInactiveCaption
                    End If
                Else
                    If PLAYER1.BackColor = SystemColors.Window Then
                        Points1.ForeColor = SystemColors.Window
                        If chkBackColor.Checked = True Then
                            Points2.ForeColor = ChangeColor
                        Else
                            Points2.ForeColor = SystemColors.GradientActiveCaption
                        End If
                    Else
                        If chkBackColor.Checked = True Then
                            Points1.ForeColor = ChangeColor
                        Else
                            Points1.ForeColor = SystemColors.GradientActiveCaption
                        End If
                        Points2.ForeColor = SystemColors.Window
                    End If
                End If
            Else
                Points1.ForeColor = SystemColors.Window
                Points2.ForeColor = SystemColors.Window
            End If
        End If

        ' check is the lead test. In a tie-break any lead ends the set on one game (7-6). With
        ' chk2UP a two-game lead is needed, so with GameC 6 a 6-5 score continues and 7-5 ends;
        ' without chk2UP, 6-5 ends.
        If TieBreak = True Then
            WinGames = 1
            If ((Math.Abs(Game(0) - Game(1))) > 0) Then
                check = True
            Else
                check = False
            End If
        Else
            If chk2UP.Checked = True Then
                If ((Math.Abs(Game(0) - Game(1))) > 1) Then
                    check = True
                Else
                    check = False
                End If
            Else
                If ((Math.Abs(Game(0) - Game(1))) > 0) Then
                    check = True
                Else
                    check = False
                End If
            End If
        End If

        ' The set ends once either side has at least WinGames games and the lead check passed.
        If ((Game(0) >= WinGames) Or (Game(1) >= WinGames)) And check Then
            '通常ポイント＋ゲーム ADDボタン選択
            'Set Break
            If FileMode < acsInfo.IMPORT Then
                ' Cancel undoes the game. In a tie-break the winner's last point is removed and
                ' TieReplaceServer recomputes the server; otherwise ServePstn toggles within its
                ' pair (1/2, 3/4) and that pair's picture boxes repaint. Point colours return to
                ' ControlText, "CANCEL" is logged, and the method exits before any break runs.
                If MessageBox.Show(Make_Status(side_of, "Game and Set", Game(0), Game(1)), "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                    Select Case side
                        Case "TOP"
                            Game(0) -= 1
                            GameCount1.Text = CStr(Game(0))
                        Case "BTM"
                            Game(1) -= 1
                            GameCount2.Text = CStr(Game(1))
                    End Select
                    If TieBreak = True Then
                        Select Case side
                            Case "TOP"
                                Points1.Text = CByte(Points1.Text) - 1
                            Case "BTM"
                                Points2.Text = CByte(Points2.Text) - 1
                        End Select
                        TieReplaceServer(CSByte(Points1.Text), CSByte(Points2.Text))
                    Else
                        Select Case ServePstn
                            Case 1, 2
                                If ServePstn = 1 Then
                                    ServePstn = 2
                                Else
                                    ServePstn = 1
                                End If
                                PictureBox1.Refresh()
                                PictureBox2.Refresh()
                            Case 3, 4
                                If ServePstn = 3 Then
                                    ServePstn = 4
                                Else
                                    ServePstn = 3
                                End If
                                PictureBox3.Refresh()
                                PictureBox4.Refresh()
                        End Select
                    End If

                    If Points1.Text = "AD" Then
                        Points1.ForeColor = SystemColors.ControlText
                    ElseIf Points2.Text = "AD" Then
                        Points2.ForeColor = SystemColors.ControlText
                    Else
                        Points1.ForeColor = SystemColors.ControlText
                        Points2.ForeColor = SystemColors.ControlText
                    End If
                    TimeRecord("!", "CANCEL")
                    Exit Sub
                Else
                    Set_Break_Service_Court(Game(0), Game(1))
                End If
            Else
                ' In IMPORT or later modes no confirmation is asked.
                Set_Break_Service_Court(Game(0), Game(1))
            End If

        Else
            'ポイント＋ゲーム ADDボタン選択
            'Game Break
            If FileMode < acsInfo.IMPORT Then
                If MessageBox.Show(Make_Status(side_of, "Game", Game(0), Game(1)), "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                    Select Case side
                        Case "TOP"
                            Game(0) -= 1
                            GameCount1.Text = CStr(Game(0))
                        Case "BTM"
                            Game(1) -= 1
                            GameCount2.Text = CStr(Game(1))
                    End Select
                    Select Case ServePstn
                        Case 1, 2
                            If ServePstn = 1 Then
                                ServePstn = 2
                            Else
                                ServePstn = 1
                            End If
                            PictureBox1.Refresh()
                            PictureBox2.Refresh()
                        Case 3, 4
                            If ServePstn = 3 Then
                                ServePstn = 4
                            Else
                                ServePstn = 3
                            End If
                            PictureBox3.Refresh()
                            PictureBox4.Refresh()
                    End Select

                    If Points1.Text = "AD" Then
                        Points1.ForeColor = SystemColors.ControlText
                    ElseIf Points2.Text = "AD" Then
                        Points2.ForeColor = SystemColors.ControlText
                    Else
                        Points1.ForeColor = SystemColors.ControlText
                        Points2.ForeColor = SystemColors.ControlText
                    End If
                    TimeRecord("!", "CANCEL")
                    Exit Sub
                Else
                    ' At equal games check_TIEBREAK decides whether a tie-break starts. If it
                    ' does, the jump to LABEL08 skips the game break, the TieBreak reset, the
                    ' new-ball check and the highlight swap, so only the point display is reset.
                    If Game(0) = Game(1) Then
                        If check_TIEBREAK(Game(0), Game(1), False) Then
                            GoTo LABEL08
                        End If
                    End If

                    Game_Break_Service_Court(Game(0), Game(1))
                End If
            Else

                If Game(0) = Game(1) Then
                    If check_TIEBREAK(Game(0), Game(1), False) Then
                        GoTo LABEL08
                    End If
                End If

                Game_Break_Service_Court(Game(0), Game(1))
            End If
        End If

        '状況を再確認する
        TieBreak = False
        ' DeuceCount is capped at 1 for the next game, and CheckTotalGameCount shows the new-ball
        ' label only at that value.
        If DeuceCount > 1 Then
            DeuceCount = 1
        End If

        Call CheckTotalGameCount()

        PB_REFRESH()

        ' At match end Set_Break_Service_Court has set both point boxes to Control, so the
        ' highlight swap is skipped. Otherwise Break_Server moves it using the saved tie_mode.
        If Points1.BackColor = SystemColors.Window Or Points2.BackColor = SystemColors.Window Then
            Break_Server(tie_mode)
        End If

' The point boxes are reset to 0 for the next game unless the match is won. With no set won yet
' the reset always happens; otherwise both set counts must still be below the majority
' (SetC-1)/2+1.
LABEL08:
        If SetCount1.Text = vbNullString Then
            Points1.BackColor = SystemColors.Window
            Points1.TextAlign = ContentAlignment.MiddleCenter
            Points2.BackColor = SystemColors.Window
            Points2.TextAlign = ContentAlignment.MiddleCenter
            Points1.Font = New Font("Microsoft Sans Serif", 139, FontStyle.Regular)
            Points1.ForeColor = SystemColors.Window
            Points1.Text = "0"
            Points2.Font = New Font("Microsoft Sans Serif", 139, FontStyle.Regular)
            Points2.ForeColor = SystemColors.Window
            Points2.Text = "0"
            rdoSUB_N.Checked = True
        Else
            If (CByte(SetCount1.Text) < ((SetC - 1) / 2 + 1)) And (CByte(SetCount2.Text) < ((SetC - 1) / 2 + 1)) Then
                Points1.BackColor = SystemColors.Window
                Points1.TextAlign = ContentAlignment.MiddleCenter
                Points2.BackColor = SystemColors.Window
                Points2.TextAlign = ContentAlignment.MiddleCenter
                Points1.Font = New Font("Microsoft Sans Serif", 139, FontStyle.Regular)
                Points1.ForeColor = SystemColors.Window
                Points1.Text = "0"
                Points2.Font = New Font("Microsoft Sans Serif", 139, FontStyle.Regular)
                Points2.ForeColor = SystemColors.Window
                Points2.Text = "0"
                rdoSUB_N.Checked = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' セットのゲーム数を記録する
    ''' </summary>
    ''' <param name="setcount"></param>
    ''' <remarks></remarks>
    Private Sub Set_PreviousSetCount(ByVal setcount As SByte)

        ' Copies the finished set's game score into Previous column setcount (1 to 4). If the set
        ' ended in a tie-break, it also copies the current points into the matching T labels,
        ' since INCREMENT clears TieBreak only after the set break returns. For setcount 5 only
        ' tie-break points are kept, and other values write nothing.
        Dim Score1 As String
        Dim Score2 As String

        Score1 = Points1.Text
        Score2 = Points2.Text

        Select Case setcount
            Case 1
                Previous1_1.BackColor = SystemColors.Window
                Previous2_1.BackColor = SystemColors.Window
                Previous1_1.Text = GameCount1.Text
                Previous2_1.Text = GameCount2.Text

                If TieBreak = True Then
                    T11.Text = Score1
                    T21.Text = Score2
                    T11.Visible = True
                    T21.Visible = True
                End If
            Case 2
                Previous1_2.BackColor = SystemColors.Window
                Previous2_2.BackColor = SystemColors.Window
                Previous1_2.Text = GameCount1.Text
                Previous2_2.Text = GameCount2.Text

                If TieBreak = True Then
                    T12.Text = Score1
                    T22.Text = Score2
                    T12.Visible = True
                    T22.Visible = True
                End If
            Case 3
                Previous1_3.BackColor = SystemColors.Window
                Previous2_3.BackColor = SystemColors.Window
                Previous1_3.Text = GameCount1.Text
                Previous2_3.Text = GameCount2.Text

                If TieBreak = True Then
                    T13.Text = Score1
                    T23.Text = Score2
                    T13.Visible = True
                    T23.Visible = True
                End If
            Case 4
                Previous1_4.BackColor = SystemColors.Window
                Previous2_4.BackColor = SystemColors.Window
                Previous1_4.Text = GameCount1.Text
                Previous2_4.Text = GameCount2.Text
                If TieBreak = True Then
                    T14.Text = Score1
                    T24.Text = Score2
                    T14.Visible = True
                    T24.Visible = True
                End If
            Case 5
                If TieBreak = True Then
                    T15.Text = Score1
                    T25.Text = Score2
                    T15.Visible = True
                    T25.Visible = True
                End If
        End Select
    End Sub

End Class
