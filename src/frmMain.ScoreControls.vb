' Runs the scoreboard form's scoring controls: the warm-up and restart button, point adding and
' subtracting, end-change timer options, the two-up flag, tie-break serve rotation, end changes
' and elapsed-time logging. The current server is marked by a non-Window back color on PLAYER1 or
' PLAYER2, and later handlers read that color back to tell who serves, so color and ServePstn (1
' to 4) must change together. FileMode below acsInfo.IMPORT means live scoring; otherwise the same
' handlers replay an imported file and skip dialogs, watches and log writes. RESTART writes a
' header into ListBox1 at indices 0 to 5, chk2UP_CheckedChanged rewrites index 3, and TimeRecord
' appends records after it. Colors use GradientInactiveCaption when sysInfo.caption contains "XP",
' else GradientActiveCaption or the user's ChangeColor.
Partial Public Class frmMain
    ''' <summary>
    ''' Acts on the button's caption. "WARMup" starts a warm-up countdown. "RESTART" clears the
    ''' score and restarts the match live, or restarts an imported replay. Any other caption only
    ''' moves focus to btnSTART.
    ''' </summary>
    Private Sub btnReStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReStart.Click

        Dim TwoUp As String = "0"

        If btnReStart.Text = "WARMup" Then
            ' The warm-up is refused while the end-change watch is already running, so a running
            ' end-change countdown is never overwritten.
            If Not endcWatch.IsRunning Then
                If sysInfo.caption.Contains("XP") Then
                    End_Time.BackColor = SystemColors.GradientInactiveCaption
                Else
                    End_Time.BackColor = SystemColors.GradientActiveCaption
                End If
                ' Warm-up length is in seconds: 10 * 60 = 600 or 5 * 60 = 300. If neither radio is
                ' checked, WarmTime keeps its previous value.
                If rdoWarm2.Checked Then
                    WarmTime = 10 * 60
                ElseIf rdoWarm1.Checked Then
                    WarmTime = 5 * 60
                End If
                ResetWhileService(6, False)
                WarmFlag = 1
                ' The button and both length radios are locked out, so a second warm-up cannot be
                ' started with a different length.
                btnReStart.Enabled = False
                rdoWarm1.Visible = False
                rdoWarm2.Visible = False
            End If

        ElseIf btnReStart.Text = "RESTART" Then
            ' A restart needs both player names and a first serve position above zero. Otherwise
            ' the warning further down is shown and nothing is reset.
            If PLAYER1.Text.Length <> 0 AndAlso _
               PLAYER2.Text.Length <> 0 AndAlso _
               FrstSrvPstn > 0 Then
                ' These label and NumericUpDown2 resets run before the confirmation, so they
                ' remain changed even if the user then cancels.
                If FileMode < acsInfo.IMPORT Then
                    NumericUpDown2.Value = 30
                    Label11.Text = "SET"
                    Label11.ForeColor = SystemColors.ControlText
                    Label10.Text = "sec"
                    Label10.ForeColor = SystemColors.ControlText
                    If MessageBox.Show("ポイントと経過時間をリセットして試合を再開します。", "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    ' The clock is reset only after OK, so Cancel leaves the match time untouched.
                    pClock.Reset()
                Else
                    ' Import mode only informs with an OK box and cannot be cancelled.
                    MessageBox.Show("もう一度最初からシミュレーションを行います。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Label2.ForeColor = SystemColors.ControlText
                    Label2.BorderStyle = BorderStyle.None
                End If

                ' The serve position restarts from the stored first position; the tie-break and
                ' point handlers rotate it from here.
                ServePstn = FrstSrvPstn
                FileMenuItem.Enabled = False
                ToolMenuItem.Enabled = False
                btnSTART.Text = "STOP"
                btnSTART.Enabled = True
                Call Text_Clear(True)
                chk2UP.Enabled = False

                chkEC_Synchro()
                ' Fore color equals back color, so the "0" scores are invisible.
                ' rdoSUB_CheckedChanged refuses subtraction while ForeColor is not ControlText,
                ' which keeps a hidden score from being lowered.
                Points1.BackColor = SystemColors.Window
                Points1.ForeColor = SystemColors.Window

                Points1.Text = "0"
                Points2.BackColor = SystemColors.Window
                Points2.ForeColor = SystemColors.Window

                Points2.Text = "0"
                Points1.TextAlign = ContentAlignment.MiddleCenter
                Points1.Font = New Font("Microsoft Sans Serif", 139)
                Points2.TextAlign = ContentAlignment.MiddleCenter
                Points2.Font = New Font("Microsoft Sans Serif", 139)
                ' Selecting the "none" radio runs rdoSUB_CheckedChanged when the value actually
                ' changes, which disables btnSUB and clears any orange highlight.
                rdoSUB_N.Checked = True
                btnTime1.BackColor = SystemColors.Control
                btnTime1.UseVisualStyleBackColor = True
                btnTime2.BackColor = SystemColors.Control
                btnTime2.UseVisualStyleBackColor = True
                btnCode1.BackColor = SystemColors.Control
                btnCode1.UseVisualStyleBackColor = True
                btnCode2.BackColor = SystemColors.Control
                btnCode2.UseVisualStyleBackColor = True
                ReStartGameCount = 0
                OffsetGameCount = 0

                If FileMode < acsInfo.IMPORT Then
                    btnADD_T.Enabled = True
                    btnADD_B.Enabled = True
                    rdoSUB_N.Enabled = True
                    rdoSUB_T.Enabled = True
                    rdoSUB_B.Enabled = True
                    Label15.Visible = True
                    btnTime1.Visible = True
                    btnCode1.Visible = True
                    Label16.Visible = True
                    btnTime2.Visible = True
                    btnCode2.Visible = True
                    btnLet.Visible = True
                    btnFault.Visible = True
                    btnFcancel.Visible = True
                End If
                Label2.ForeColor = SystemColors.ControlText
                Label2.BorderStyle = BorderStyle.None
                ' A pending first fault is cleared so the new match starts on a first serve with
                ' the fault-cancel button off.
                If FaultCount > 0 Then
                    FaultCount = 0
                    btnFault.Enabled = True
                    btnFcancel.Enabled = False
                    Label14.ForeColor = SystemColors.ControlText
                    Label14.Text = "First"
                    Label14.BorderStyle = BorderStyle.None
                End If
                ' The first server's name box gets the serve tint and the other box gets Window. A
                ' FirstSrvr other than 1 or 2 leaves both colors as they were.
                If sysInfo.caption.Contains("XP") Then
                    Select Case FirstSrvr
                        Case Is = 1
                            PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                            PLAYER2.BackColor = SystemColors.Window
                        Case Is = 2
                            PLAYER1.BackColor = SystemColors.Window
                            PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                    End Select
                Else
                    Select Case FirstSrvr
                        Case Is = 1
                            PLAYER2.BackColor = SystemColors.Window
                            If chkBackColor.Checked Then
                                PLAYER1.BackColor = ChangeColor
                            Else
                                PLAYER1.BackColor = SystemColors.GradientActiveCaption
                            End If
                        Case Is = 2
                            PLAYER1.BackColor = SystemColors.Window
                            If chkBackColor.Checked Then
                                PLAYER2.BackColor = ChangeColor
                            Else
                                PLAYER2.BackColor = SystemColors.GradientActiveCaption
                            End If
                    End Select
                End If
                PB_REFRESH()
                Message.BackColor = SystemColors.Control
                Message.ForeColor = SystemColors.ControlText
                Message.Text = "次のゲームの後、エンド・チェンジです。"
                TieBreak = False
                If FileMode < acsInfo.IMPORT Then
                    ' Header layout: 0 the form caption, 1 and 2 the player names, 3
                    ' SetC-GameC-Advtg-TwoUp, 4
                    ' FirstSrvr-FrstSrvPstn-NewBall-ReStartGameCount-OffsetGameCount, 5 blank.
                    ' Time records follow from index 6, and chk2UP_CheckedChanged depends on index
                    ' 3 holding the rules line.
                    If chk2UP.Checked Then TwoUp = "1"
                    '画面に文字を表示
                    ListBox1.Items.Clear()
                    ListBox1.Items.Add(Text)
                    ListBox1.Items.Add(PLAYER1.Text)
                    ListBox1.Items.Add(PLAYER2.Text)
                    ListBox1.Items.Add(SetC & "-" & GameC & "-" & Advtg & "-" & TwoUp)
                    ListBox1.Items.Add(FirstSrvr & "-" & FrstSrvPstn & "-" & NewBall & _
                                       "-" & ReStartGameCount & "-" & OffsetGameCount)  '2011.10.22 FrstSrvPstn追加
                    ListBox1.Items.Add("")
                    '経過時間記録
                    Call TimeRecord("*", "1st SET - 1st GAME")
                    '経過時間記録終
                    Timer1.Interval = 100
                    ' Live play starts both stopwatches together. EndChange 2 with EndTimeChange
                    ' True starts the end-change countdown display at the same moment.
                    EndChange = 2
                    stopWatch.Start()
                    endcWatch.Start()
                    EndTimeChange = True
                    ' KeyPreview lets the form receive key presses before the focused control, so
                    ' the F5/F8 keys named in the subtraction tooltips reach the form.
                    KeyPreview = True
                Else
                    ' The replay step is NumericUpDown2 tenths of a second; a value of 30 gives
                    ' 3000 ms per step. In this branch NumericUpDown2 is not reset, so whatever
                    ' value the user set is kept.
                    TimeCount = 0
                    Call ImportFileDisp()
                    Timer1.Interval = NumericUpDown2.Value * 100
                    Timer1.Enabled = True
                End If
            Else
                MessageBox.Show("プレイヤーの登録後でなければリスタートできません。", _
                                "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' This runs after either RESTART outcome, including the missing-player warning, so the
            ' tie-break box is always re-enabled and cleared.
            chkTieBreak.Enabled = True
            chkTieBreak.Checked = False
        End If
        btnSTART.Focus()
    End Sub
    '*** ポイントの加減算 ***
    Private Sub btnADD_T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_T.Click
        Call ADDITION_T()
    End Sub
    Private Sub btnADD_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_B.Click
        Call ADDITION_B()
    End Sub
    Private Sub btnSUB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSUB.Click
        ' Both subtraction directions share this button; the argument 0 is passed unchanged on
        ' every click.
        Call SUBTRACTION(0)
    End Sub
    ''' <summary>
    ''' Handles both spinners and only returns focus to btnSTART, so keyboard shortcuts keep going
    ''' to the main button.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged, _
                                                                                                               NumericUpDown2.ValueChanged
        btnSTART.Focus()
    End Sub
    ''' <summary>
    ''' Fires for each of the three radios, so one switch runs it twice (once for the radio being
    ''' cleared and once for the one being set). Each run reads only which radio is checked now, so
    ''' the final colors are the same either way.
    ''' </summary>
    Private Sub rdoSUB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSUB_N.CheckedChanged, _
                                                                                                           rdoSUB_T.CheckedChanged, _
                                                                                                           rdoSUB_B.CheckedChanged
        ' Stays empty for the "none" radio and for any ServePstn outside 1 to 4, and the tooltip
        ' is then never set.
        Dim ToolDisp As String = ""

        ' The on-screen side of each player flips between positions 1-2 and 3-4. Example:
        ' ServePstn 1, top radio, PLAYER1 not serving (Window) gives "RIGHT MINUS (F8)". At
        ' ServePstn 3 the same state gives "LEFT MINUS (F5)".
        If rdoSUB_T.Checked Or rdoSUB_B.Checked Then
            Select Case ServePstn
                Case Is = 1, 2
                    If rdoSUB_T.Checked Then
                        If PLAYER1.BackColor = SystemColors.Window Then
                            ToolDisp = "RIGHT MINUS (F8)"
                        Else
                            ToolDisp = "LEFT MINUS (F5)"
                        End If
                    Else
                        If PLAYER2.BackColor = SystemColors.Window Then
                            ToolDisp = "RIGHT MINUS (F8)"
                        Else
                            ToolDisp = "LEFT MINUS (F5)"
                        End If
                    End If
                Case Is = 3, 4
                    If rdoSUB_T.Checked Then
                        If PLAYER1.BackColor = SystemColors.Window Then
                            ToolDisp = "LEFT MINUS (F5)"
                        Else
                            ToolDisp = "RIGHT MINUS (F8)"
                        End If
                    Else
                        If PLAYER2.BackColor = SystemColors.Window Then
                            ToolDisp = "LEFT MINUS (F5)"
                        Else
                            ToolDisp = "RIGHT MINUS (F8)"
                        End If
                    End If
            End Select
        End If

        ' Clearing the selection puts each score box back to its server tint, removing the orange
        ' mark. A box still at Window stays at Window, so tint is only restored on the side that
        ' had one.
        If rdoSUB_N.Checked Then
            If FileMode < acsInfo.IMPORT AndAlso Srvcolor Then
                If sysInfo.caption.Contains("XP") Then
                    If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                        If Points1.BackColor <> SystemColors.Window Then
                            Points1.BackColor = SystemColors.GradientInactiveCaption
                        End If
                    Else
                        Points1.BackColor = SystemColors.Window
                    End If

                    If PLAYER2.BackColor = SystemColors.GradientInactiveCaption Then
                        If Points2.BackColor <> SystemColors.Window Then
                            Points2.BackColor = SystemColors.GradientInactiveCaption
                        End If
                    Else
                        Points2.BackColor = SystemColors.Window
                    End If
                Else
                    If PLAYER1.BackColor = SystemColors.Window Then
                        Points1.BackColor = SystemColors.Window
                    Else
                        If Points1.BackColor <> SystemColors.Window Then
                            If chkBackColor.Checked Then
                                Points1.BackColor = ChangeColor
                            Else
                                Points1.BackColor = SystemColors.GradientActiveCaption
                            End If
                        End If
                    End If

                    If PLAYER2.BackColor = SystemColors.Window Then
                        Points2.BackColor = SystemColors.Window
                    Else
                        If Points2.BackColor <> SystemColors.Window Then
                            If chkBackColor.Checked Then
                                Points2.BackColor = ChangeColor
                            Else
                                Points2.BackColor = SystemColors.GradientActiveCaption
                            End If
                        End If
                    End If
                End If
            Else
                ' Without server coloring, or during import, both score boxes simply return to
                ' Window.
                Points1.BackColor = SystemColors.Window
                Points2.BackColor = SystemColors.Window
            End If
            btnSUB.Enabled = False
        ElseIf rdoSUB_T.Checked Then
            ' Subtraction is refused while the score is hidden or already "0". Resetting to "none"
            ' re-enters this handler, which disables btnSUB.
            If Points1.ForeColor <> SystemColors.ControlText Then
                rdoSUB_N.Checked = True
            ElseIf Points1.Text = "0" Then
                rdoSUB_N.Checked = True
            Else
                ' The opposite score box is reset to its server tint before the chosen box turns
                ' orange, so only one box is ever orange. The non-XP path copies PLAYER2's color
                ' directly, which covers both ChangeColor and the default tint.
                If FileMode < acsInfo.IMPORT AndAlso Srvcolor Then
                    If sysInfo.caption.Contains("XP") Then
                        If PLAYER2.BackColor = SystemColors.GradientInactiveCaption Then
                            Points2.BackColor = SystemColors.GradientInactiveCaption
                        Else
                            Points2.BackColor = SystemColors.Window
                        End If
                    Else
                        If PLAYER2.BackColor <> SystemColors.Window Then
                            Points2.BackColor = PLAYER2.BackColor
                        Else
                            Points2.BackColor = SystemColors.Window
                        End If
                    End If
                Else
                    Points2.BackColor = SystemColors.Window
                End If
                ' Orange marks the box that btnSUB will decrease.
                Points1.BackColor = Color.Orange
                ToolTip1.SetToolTip(btnSUB, ToolDisp)
                btnSUB.Enabled = True
            End If
        ElseIf rdoSUB_B.Checked Then
            ' Mirror of the top-side branch for Points2.
            If Points2.ForeColor <> SystemColors.ControlText Then
                rdoSUB_N.Checked = True
            ElseIf Points2.Text = "0" Then
                rdoSUB_N.Checked = True
            Else
                If FileMode < acsInfo.IMPORT AndAlso Srvcolor Then
                    If sysInfo.caption.Contains("XP") Then
                        If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                            Points1.BackColor = SystemColors.GradientInactiveCaption
                        Else
                            Points1.BackColor = SystemColors.Window
                        End If
                    Else
                        If PLAYER1.BackColor = SystemColors.Window Then
                            Points1.BackColor = SystemColors.Window
                        Else
                            If chkBackColor.Checked Then
                                Points1.BackColor = ChangeColor
                            Else
                                Points1.BackColor = SystemColors.GradientActiveCaption
                            End If
                        End If
                    End If
                Else
                    Points1.BackColor = SystemColors.Window
                End If
                Points2.BackColor = Color.Orange
                ToolTip1.SetToolTip(btnSUB, ToolDisp)
                btnSUB.Enabled = True
            End If
        End If
        btnSTART.Focus()
    End Sub
    Private Sub chkEC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEC.CheckedChanged
        Call chkEC_Synchro()
        btnSTART.Focus()
    End Sub
    ''' <summary>
    ''' The end-change timing inputs stay editable only while btnSTART reads "START", that is before
    ''' play. RESTART sets "STOP" first, so its call here disables them, while End_Time always
    ''' follows chkEC.
    ''' </summary>
    Private Sub chkEC_Synchro()
        If btnSTART.Text = "START" Then
            Label12.Enabled = chkEC.Checked
            Label9.Enabled = chkEC.Checked
            NumericUpDown1.Enabled = chkEC.Checked
            Label11.Enabled = chkEC.Checked
            Label10.Enabled = chkEC.Checked
            NumericUpDown2.Enabled = chkEC.Checked
        Else
            Label12.Enabled = False
            Label9.Enabled = False
            NumericUpDown1.Enabled = False
            Label11.Enabled = False
            Label10.Enabled = False
            NumericUpDown2.Enabled = False
        End If
        End_Time.Enabled = chkEC.Checked
    End Sub
    Private Sub chk2UP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2UP.CheckedChanged
        Dim TwoUp As String = "0"

        If ListBox1.Items.Count > 3 AndAlso FileMode < acsInfo.IMPORT Then
            If chk2UP.Checked Then TwoUp = "1"
            ListBox1.Items.RemoveAt(3)
            ListBox1.Items.Insert(3, SetC & "-" & GameC & "-" & Advtg & "-" & TwoUp)
        End If
        btnSTART.Focus()
    End Sub
    '*** タイブレーク対応のため追加 ***
    Private Sub Tie_Server(ByVal p1 As SByte, ByVal p2 As SByte)
        Message.ForeColor = SystemColors.ControlText
        If ((p1 + p2) Mod 6) = 5 Then          '交代エンド
            Message.BackColor = Color.Yellow
            Message.ForeColor = SystemColors.ControlText
            Message.Text = "次のポイントの後、エンド・チェンジです。"
        Else
            Message.BackColor = SystemColors.Control
            Message.ForeColor = SystemColors.ControlText
            Message.Text = ""
        End If
        '交代サーバー
        Select Case ServePstn
            Case Is = 1
                ServePstn = 4
                If sysInfo.caption.Contains("XP") Then
                    If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                        PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                        PLAYER1.BackColor = SystemColors.Window
                        pTieBreak(1) = 2
                    Else
                        PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                        PLAYER2.BackColor = SystemColors.Window
                        pTieBreak(1) = 1
                    End If
                Else
                    If PLAYER1.BackColor = SystemColors.Window Then
                        If chkBackColor.Checked Then
                            PLAYER1.BackColor = ChangeColor
                        Else
                            PLAYER1.BackColor = SystemColors.GradientActiveCaption
                        End If
                        PLAYER2.BackColor = SystemColors.Window
                        pTieBreak(1) = 1
                    Else
                        If chkBackColor.Checked Then
                            PLAYER2.BackColor = ChangeColor
                        Else
                            PLAYER2.BackColor = SystemColors.GradientActiveCaption
                        End If
                        PLAYER1.BackColor = SystemColors.Window
                        pTieBreak(1) = 2
                    End If
                End If
            Case Is = 2
                ServePstn = 1
            Case Is = 3
                ServePstn = 2
                If sysInfo.caption.Contains("XP") Then
                    If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                        PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                        PLAYER1.BackColor = SystemColors.Window
                        pTieBreak(1) = 2
                    Else
                        PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                        PLAYER2.BackColor = SystemColors.Window
                        pTieBreak(1) = 1
                    End If
                Else
                    If PLAYER1.BackColor = SystemColors.Window Then
                        If chkBackColor.Checked Then
                            PLAYER1.BackColor = ChangeColor
                        Else
                            PLAYER1.BackColor = SystemColors.GradientActiveCaption
                        End If
                        PLAYER2.BackColor = SystemColors.Window
                        pTieBreak(1) = 1
                    Else
                        If chkBackColor.Checked Then
                            PLAYER2.BackColor = ChangeColor
                        Else
                            PLAYER2.BackColor = SystemColors.GradientActiveCaption
                        End If
                        PLAYER1.BackColor = SystemColors.Window
                        pTieBreak(1) = 2
                    End If
                End If
            Case Is = 4
                ServePstn = 3
        End Select
    End Sub
    ''' <summary>
    ''' Rotates 1→2, 2→3, 3→4, 4→1, swapping the server color only when leaving 1 or 3. It then
    ''' starts the end-change countdown and may announce the change.
    ''' </summary>
    Private Sub Tie_EndChange(ByVal p1 As SByte, ByVal p2 As SByte)
        Select Case ServePstn
            Case Is = 1
                ServePstn = 2
                If sysInfo.caption.Contains("XP") Then
                    If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                        PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                        PLAYER1.BackColor = SystemColors.Window
                        pTieBreak(1) = 2
                    Else
                        PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                        PLAYER2.BackColor = SystemColors.Window
                        pTieBreak(1) = 1
                    End If
                Else
                    If PLAYER1.BackColor = SystemColors.Window Then
                        If chkBackColor.Checked Then
                            PLAYER1.BackColor = ChangeColor
                        Else
                            PLAYER1.BackColor = SystemColors.GradientActiveCaption
                        End If
                        PLAYER2.BackColor = SystemColors.Window
                        pTieBreak(1) = 1
                    Else
                        If chkBackColor.Checked Then
                            PLAYER2.BackColor = ChangeColor
                        Else
                            PLAYER2.BackColor = SystemColors.GradientActiveCaption
                        End If
                        PLAYER1.BackColor = SystemColors.Window
                        pTieBreak(1) = 2
                    End If
                End If
            Case Is = 2
                ServePstn = 3
            Case Is = 3
                ServePstn = 4
                If sysInfo.caption.Contains("XP") Then
                    If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                        PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                        PLAYER1.BackColor = SystemColors.Window
                        pTieBreak(1) = 2
                    Else
                        PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                        PLAYER2.BackColor = SystemColors.Window
                        pTieBreak(1) = 1
                    End If
                Else
                    If PLAYER1.BackColor = SystemColors.Window Then
                        If chkBackColor.Checked Then
                            PLAYER1.BackColor = ChangeColor
                        Else
                            PLAYER1.BackColor = SystemColors.GradientActiveCaption
                        End If
                        PLAYER2.BackColor = SystemColors.Window
                        pTieBreak(1) = 1
                    Else
                        If chkBackColor.Checked Then
                            PLAYER2.BackColor = ChangeColor
                        Else
                            PLAYER2.BackColor = SystemColors.GradientActiveCaption
                        End If
                        PLAYER1.BackColor = SystemColors.Window
                        pTieBreak(1) = 2
                    End If
                End If
            Case Is = 4
                ServePstn = 1
        End Select

        ' In live mode the end-change watch restarts with a 10 ms timer tick. During import the
        ' option is switched off instead, which in turn runs chkEC_CheckedChanged.
        If chkEC.Checked Then
            If FileMode < acsInfo.IMPORT Then
                EndChange = 2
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

        ' The end-change notice is skipped only when the tie-break is already won, with one side
        ' at TbreakC or more and a lead of at least 2. In a 7-point tie-break it is skipped at 7-5,
        ' and at 6-6 or 7-6 it is shown. The Booleans are joined with And, so both sides are always
        ' evaluated.
        If Not (((p1 > TbreakC - 1) Or (p2 > TbreakC - 1)) And Math.Abs(p1 - p2) > 1) Then
            Message.BackColor = SystemColors.Control
            Message.ForeColor = SystemColors.ControlText
            Message.Text = "エンド・チェンジです。"
            If FileMode < acsInfo.IMPORT Then
                ' Only live play turns End_Time yellow, sets EndChange to 3 and shows a blocking
                ' dialog; import only updates the message line.
                EndChange = 3
                End_Time.BackColor = Color.Yellow
                MessageBox.Show("●●● エンド・チェンジ ●●●     ", "案内", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Logs one line to ListBox1: s, a time, then p. The time is the stopwatch's elapsed time added
    ''' onto the clock reading of pClock.time. When that clock reads 0:00:00, only the elapsed time
    ''' is shown.
    ''' </summary>
    Private Sub TimeRecord(ByVal s As String, ByVal p As String)
        Dim ts As TimeSpan = stopWatch.Elapsed
        Dim tm As DateTime = pClock.time
        ' Splitting on ':' expects a long-time string with three colon-separated parts, and the
        ' zero check below expects an hour of "0" without a leading zero.
        Dim ct() As String = tm.ToLongTimeString.Split(":"c)
        Dim n() As Integer = {0, 0, 0}

        If ct(0) = "0" AndAlso ct(1) = "00" AndAlso ct(2) = "00" Then
            ListBox1.Items.Add(s & " " & String.Format("{0:00}:{1:00}:{2:00}", ts.Hours, _
                               ts.Minutes, ts.Seconds) & " " & p)
        Else
            n(0) = Integer.Parse(ct(0))
            n(1) = Integer.Parse(ct(1))
            n(2) = Integer.Parse(ct(2))
            ' Carries are done by hand. Example: clock 1:59:50 plus elapsed 0:00:15 gives seconds
            ' 65, written as 5, and minutes 60. With 0 elapsed minutes, the minute check then sees
            ' 60, writes 0 and moves the carry into hours, giving 02:00:05. Hours are not wrapped
            ' at 24.
            If (ts.Seconds + n(2)) < 60 Then
                n(2) += ts.Seconds
            Else
                n(2) += (ts.Seconds - 60)
                n(1) += 1
            End If

            If (ts.Minutes + n(1)) < 60 Then
                n(1) += ts.Minutes
            Else
                n(1) += (ts.Minutes - 60)
                n(0) += 1
            End If
            n(0) += ts.Hours
            ListBox1.Items.Add(s & " " & String.Format("{0:00}:{1:00}:{2:00}", n(0), _
                               n(1), n(2)) & " " & p)
        End If

    End Sub
    ''' <summary>
    ''' Tints the serving player's score box, choosing the server from PLAYER1's back color. At 0-0
    ''' the fore color is set equal to the tint so the zeros stay hidden. The non-serving box is not
    ''' touched here.
    ''' </summary>
    Private Sub SetPointColor()
        If sysInfo.caption.Contains("XP") Then
            If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                Points1.BackColor = SystemColors.GradientInactiveCaption
                If Points1.Text = "0" AndAlso Points2.Text = "0" Then
                    Points1.ForeColor = SystemColors.GradientInactiveCaption
                End If
            Else
                Points2.BackColor = SystemColors.GradientInactiveCaption
                If Points1.Text = "0" AndAlso Points2.Text = "0" Then
                    Points2.ForeColor = SystemColors.GradientInactiveCaption
                End If
            End If
        Else
            If PLAYER1.BackColor = SystemColors.Window Then
                If chkBackColor.Checked Then
                    Points2.BackColor = ChangeColor
                Else
                    Points2.BackColor = SystemColors.GradientActiveCaption
                End If
                If Points1.Text = "0" AndAlso Points2.Text = "0" Then
                    If chkBackColor.Checked Then
                        Points2.ForeColor = ChangeColor
                    Else
                        Points2.ForeColor = SystemColors.GradientActiveCaption
                    End If
                End If
            Else
                If chkBackColor.Checked Then
                    Points1.BackColor = ChangeColor
                Else
                    Points1.BackColor = SystemColors.GradientActiveCaption
                End If
                If Points1.Text = "0" AndAlso Points2.Text = "0" Then
                    If chkBackColor.Checked Then
                        Points1.ForeColor = ChangeColor
                    Else
                        Points1.ForeColor = SystemColors.GradientActiveCaption
                    End If
                End If
            End If
        End If
    End Sub

End Class
