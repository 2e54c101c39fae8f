' Handles the main form's player-registration and options menus, its function-key scoring
' shortcuts and the step-by-step replay of a match log. Both menu handlers show the frmSub dialog
' modally and then highlight the player named by FirstSrvr. Systems whose caption contains "XP"
' get one highlight colour; other systems get another, or ChangeColor. The key handler later reads
' that same highlight to decide which side a key scores for. The menus also write a header into
' ListBox1, which holds the match log, and ImportFileDisp reads its entries back one per call,
' using TimeCount as a cursor that the player menu resets to zero.
Partial Public Class frmMain
    ''' <summary>
    ''' [ファイル]-[選手名]メニューのイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub プレイヤーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles プレイヤーToolStripMenuItem.Click
        ' The dialog is created here, shown modally further down, and disposed only after the
        ' highlight, clearing and refresh steps have run.
        Dim CtD As New frmSub '####<NEW> 2013/04/28 [+H]
        ' sgc is the two-game-margin flag written into the log header: "1" when chk2UP ends up
        ' checked, otherwise it keeps this "0".
        Dim sgc As String = "0" '####<NEW> 2013/04/28 [+H]
        ' The warning appears only when Points1 already holds text. With an empty score the player
        ' names are replaced without asking. Cancel leaves everything as it was, because nothing
        ' has been changed before this point.
        If Points1.Text.Length <> 0 Then
            If (MessageBox.Show("この作業を選択するとプレイヤー名以外のデータを全て消失します。", "注　意", _
                               MessageBoxButtons.OKCancel, _
                               MessageBoxIcon.Exclamation)) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' CoinToss(0) is False while frmSub is open for a registration, whereas the options menu
        ' sets it to True before showing the same dialog.
        CoinToss(0) = False 'プレイヤー登録後一旦フラグを折る
        pClock.Reset() '##### 出力を抑えて経過時間を再始動
        Label2.ForeColor = SystemColors.ControlText       'THE SERVING
        Label2.BorderStyle = BorderStyle.None

        ' ShowDialog is modal, so the FirstSrvr value read below is whatever is in effect once the
        ' dialog has closed.
        CtD.ShowDialog() '####<NEW> 2013/04/28 [+H]
        ' On an "XP" caption the first server gets GradientInactiveCaption. Elsewhere it gets
        ' ChangeColor when chkBackColor is checked, otherwise GradientActiveCaption. The other
        ' player gets Window. If FirstSrvr is neither 1 nor 2, neither colour changes. The key
        ' handler depends on this: it routes scoring by testing PLAYER1 for these colours.
        If sysInfo.caption.Contains("XP") Then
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
                    If chkBackColor.Checked Then
                        PLAYER1.BackColor = ChangeColor
                    Else
                        PLAYER1.BackColor = SystemColors.GradientActiveCaption
                    End If

                Case 2
                    PLAYER1.BackColor = SystemColors.Window
                    If chkBackColor.Checked Then
                        PLAYER2.BackColor = ChangeColor
                    Else
                        PLAYER2.BackColor = SystemColors.GradientActiveCaption
                    End If
            End Select
        End If
        ' Clearing happens after the dialog, so the score boxes are emptied whatever the dialog
        ' did. TimeCount, the file mode, both file names and the tie-break flag are reset with
        ' them, so replay and logging start from the first entry with no file attached.
        Call Text_Clear(True)  '##### ７個のﾃｷｽﾄﾎﾞｯｸｽ🡒空白 ﾎﾟｲﾝﾀｰをﾃｷｽﾄﾎﾞｯｸｽ()へ移動 
        TimeCount = 0
        FileMode = acsInfo.NoFile           '--- Input&Outputをｸﾘｱ
        OutputFile = ""
        InputFile = ""
        TieBreak = False '#### 追加 タイブレーク##################
        ' The two-game-margin question is asked only for a one-set match with fewer than six games
        ' per set, and its default button is No. Every other format forces chk2UP on. Example:
        ' SetC 1 with GameC 4 asks the question; SetC 3 with GameC 6 checks the box without
        ' asking.
        If SetC = 1 AndAlso GameC < 6 Then
            If MessageBox.Show("　セットの取得に２ゲーム差を必要としますか？", "確　認", MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                chk2UP.Checked = True
            Else
                chk2UP.Checked = False
            End If
        Else
            chk2UP.Checked = True
        End If
        '#### ゲームの開始と同時にスタートボタンをクリックしてください。を表示
        If ServePstn <> 0 Then
            Message.BackColor = SystemColors.Control
            Message.ForeColor = SystemColors.ControlText
            ' This text is set only when ServePstn is non-zero. With ServePstn 0 the message box
            ' keeps its earlier text and colours.
            Message.Text = "ゲームの開始と同時にスタートボタンをクリックして下さい。"
        End If
        ' PB_REFRESH runs before CtD is disposed and before the log header is written.
        Call PB_REFRESH()
        CtD.Dispose() '####<NEW> 2013/04/28 [+H]
        '#### <NEW> ログの作成 2013/04/28 [+H]#####################
        If FileMode < acsInfo.IMPORT Then
            ' The log is rebuilt from scratch in this order: form title, both player names, the
            ' format as SetC-GameC-Advtg-sgc, the serve setup as
            ' FirstSrvr-FrstSrvPstn-NewBall-ReStartGameCount-OffsetGameCount, a blank separator,
            ' and then the first-game marker from TimeRecord. Example: one set of 6 games with
            ' chk2UP checked gives a format line that begins "1-6-" and ends "-1".
            If chk2UP.Checked Then sgc = "1"
            ListBox1.Items.Clear() '一連のデータをリストボックスへ出力
            ListBox1.Items.Add(Me.Text)
            ListBox1.Items.Add(PLAYER1.Text)
            ListBox1.Items.Add(PLAYER2.Text)
            ListBox1.Items.Add(SetC & "-" & GameC & "-" & Advtg & "-" & sgc)
            ListBox1.Items.Add(FirstSrvr & "-" & FrstSrvPstn & "-" & NewBall & "-" & ReStartGameCount & "-" & OffsetGameCount)
            ListBox1.Items.Add("")
            Call TimeRecord("*", "1st SET - 1st GAME") '##### Nov.6.JOB
        End If
        '#########################################################
        If endcWatch.IsRunning = False AndAlso End_Time.BackColor <> SystemColors.Control Then
            ' The end-time box returns to the normal control colour only while endcWatch is
            ' stopped, so a running end timer keeps its colour across re-registration.
            End_Time.BackColor = SystemColors.Control
        End If
        ' Focus moves to btnSTART so the next key press or Enter reaches the start button.
        btnSTART.Focus()
    End Sub

    ''' <summary>
    ''' [ファイル]-[カスタム]]-[オプション]メニューのイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub オプションToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles オプションToolStripMenuItem.Click
        ' Same dialog pattern as the player menu, but the score boxes and file settings are left
        ' as they are.
        Dim CtD As New frmSub '####<NEW> 2013/04/28 [+H]
        Dim sgc As String = "0" '####<NEW> 2013/04/28 [+H]

        ' Both players on Window means neither is highlighted, so no first server has been applied
        ' yet. In that state options open only with a positive LicenseKey, and CoinToss(1) records
        ' that case; otherwise a notice is shown and nothing changes. `And` evaluates both colour
        ' comparisons.
        If PLAYER1.BackColor = SystemColors.Window And PLAYER2.BackColor = SystemColors.Window Then
            If LicenseKey > 0 Then
                CoinToss(1) = True 'オプションの起動       
            Else
                Call MessageBox.Show("この作業はプレイヤーの登録後でなければ選択できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' CoinToss(0) is True while the dialog is open for an options change. Both flags are
        ' cleared again once the dialog has closed.
        CoinToss(0) = True 'オプションの起動

        CtD.ShowDialog() '####<NEW> 2013/04/28 [+H]
        ' The highlight is reapplied with the same rules as the player menu, so key routing stays
        ' consistent after the options change.
        If sysInfo.caption.Contains("XP") Then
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
                    If chkBackColor.Checked Then
                        PLAYER1.BackColor = ChangeColor
                    Else
                        PLAYER1.BackColor = SystemColors.GradientActiveCaption
                    End If
                Case 2
                    PLAYER1.BackColor = SystemColors.Window
                    If chkBackColor.Checked Then
                        PLAYER2.BackColor = ChangeColor
                    Else
                        PLAYER2.BackColor = SystemColors.GradientActiveCaption
                    End If
            End Select
        End If
        Message.BackColor = SystemColors.Control
        Message.ForeColor = SystemColors.ControlText
        ' An empty Points1 means no point has been scored. Otherwise the prompt asks for the start
        ' button to restart the elapsed time.
        If Points1.Text = "" Then
            Message.Text = "ゲームの開始と同時にスタートボタンをクリックして下さい。"
        Else
            Message.Text = "スタートボタンをクリックして経過時間を再始動して下さい。"
        End If

        Call PB_REFRESH()
        CtD.Dispose() '####<NEW> 2013/04/28 [+H]
        ' Both flags end False, so the next registration from the player menu, which clears only
        ' CoinToss(0), starts with CoinToss(1) already False.
        CoinToss(0) = False
        CoinToss(1) = False    '####2012/02/05' 
        '#### <NEW> ログの作成 2013/04/28 [+H]#####################
        ' The log is started again from its header only while no point has been logged.
        If FileMode < acsInfo.IMPORT AndAlso ListBox1.FindString("+ ") = ListBox.NoMatches Then
            ' FindString matches an entry that begins with "+ ", which is the prefix
            ' ImportFileDisp treats as an added point. An entry starting with "-" does not block
            ' the rewrite. The header written here is identical to the player menu's.
            If chk2UP.Checked Then sgc = "1"
            ListBox1.Items.Clear() '一連のデータをリストボックスへ出力
            ListBox1.Items.Add(Me.Text)
            ListBox1.Items.Add(PLAYER1.Text)
            ListBox1.Items.Add(PLAYER2.Text)
            ListBox1.Items.Add(SetC & "-" & GameC & "-" & Advtg & "-" & sgc)
            ListBox1.Items.Add(FirstSrvr & "-" & FrstSrvPstn & "-" & NewBall & "-" & ReStartGameCount & "-" & OffsetGameCount)
            ListBox1.Items.Add("")
            Call TimeRecord("*", "1st SET - 1st GAME") '##### Nov.6.JOB
        End If
        btnSTART.Focus()

    End Sub

    ''' <summary>
    ''' キー入力のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' 2012/01/07 7.1.5.7' 
        Select Case e.KeyCode
            ' F1 and F2 pick the scoring routine from ServePstn and the highlight. For positions 1
            ' or 2, a highlighted PLAYER1 calls ADDITION_T and otherwise ADDITION_B; positions 3
            ' and 4 reverse this. Any other ServePstn scores nothing.
            Case Keys.F1, Keys.F2
                If btnADD_T.Enabled Then '   -----　上組(先行)に加点 ----
                    Select Case ServePstn
                        Case 1 To 2
                            ' The XP branch tests PLAYER1 for the XP highlight, while the other
                            ' branch tests it for Window, meaning no highlight. Both branches
                            ' therefore choose ADDITION_T exactly when PLAYER1 is highlighted.
                            ' Example: ServePstn 2, non-XP, PLAYER1 shaded with ChangeColor; it is
                            ' not Window, so ADDITION_T runs.
                            If sysInfo.caption.Contains("XP") Then
                                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                                    ADDITION_T() '####<NEW> 2013/04/28 V[F2]
                                Else
                                    ADDITION_B() '####<NEW> 2013/04/28 [+H]
                                End If
                            Else
                                If PLAYER1.BackColor = SystemColors.Window Then
                                    ADDITION_B() '##
                                Else
                                    ADDITION_T() '##
                                End If
                            End If
                        ' Positions 3 and 4 swap the mapping: with PLAYER1 highlighted, F1 now
                        ' calls ADDITION_B.
                        Case 3 To 4
                            If sysInfo.caption.Contains("XP") Then
                                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                                    ADDITION_B() '####<NEW> 2013/04/28 V[F2]
                                Else
                                    ADDITION_T() '####<NEW> 2013/04/28 V[F2]
                                End If
                            Else
                                If PLAYER1.BackColor = SystemColors.Window Then
                                    ADDITION_T() '#####
                                Else
                                    ADDITION_B() '#####
                                End If
                            End If
                    End Select
                End If
                ' Handled is set even when btnADD_T is disabled, so these keys are consumed in
                ' every state.
                e.Handled = True
            Case (Keys.F5)
                ' F5 first selects which side to take a point from, using the same position and
                ' highlight mapping as F1/F2, and then calls SUBTRACTION(0). ImportFileDisp
                ' instead passes 1 or -1.
                If rdoSUB_T.Enabled Then '----- 上組(先行)-1 ----
                    Select Case ServePstn
                        Case 1 To 2
                            If sysInfo.caption.Contains("XP") Then
                                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                                    ' A side's radio is selected only when that side has something
                                    ' to remove, meaning "AD" or a number above zero. An empty or
                                    ' zero score selects rdoSUB_N. Example: Points1 "15" selects
                                    ' rdoSUB_T, while Points1 "0" selects rdoSUB_N.
                                    If Points1.Text = "AD" Then         '##' 
                                        rdoSUB_T.Checked = True         '##' 
                                    ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                                        rdoSUB_T.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                Else
                                    If Points2.Text = "AD" Then         '##' 
                                        rdoSUB_B.Checked = True         '##' 
                                    ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                                        rdoSUB_B.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                End If
                            Else
                                If PLAYER1.BackColor = SystemColors.Window Then
                                    ' Same rule applied to the second score box and rdoSUB_B.
                                    If Points2.Text = "AD" Then         '##' 
                                        rdoSUB_B.Checked = True         '##' 
                                    ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                                        rdoSUB_B.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                Else
                                    If Points1.Text = "AD" Then         '##' 
                                        rdoSUB_T.Checked = True         '##' 
                                    ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                                        rdoSUB_T.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                End If
                            End If
                        ' Positions 3 and 4 swap which score box and radio are examined, mirroring
                        ' the F1/F2 swap.
                        Case 3 To 4
                            If sysInfo.caption.Contains("XP") Then
                                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                                    If Points2.Text = "AD" Then         '##' 
                                        rdoSUB_B.Checked = True         '##' 
                                    ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                                        rdoSUB_B.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                Else
                                    If Points1.Text = "AD" Then         '##' 
                                        rdoSUB_T.Checked = True         '##' 
                                    ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                                        rdoSUB_T.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                End If
                            Else
                                If PLAYER1.BackColor = SystemColors.Window Then
                                    If Points1.Text = "AD" Then         '##' 
                                        rdoSUB_T.Checked = True         '##' 
                                    ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                                        rdoSUB_T.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                Else
                                    If Points2.Text = "AD" Then         '##' 
                                        rdoSUB_B.Checked = True         '##' 
                                    ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                                        rdoSUB_B.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                End If
                            End If
                    End Select
                    Call SUBTRACTION(0)
                End If
                ' The neutral choice is restored after every F5 press, including when rdoSUB_T is
                ' disabled, so a radio picked by the key never carries over to the next press.
                rdoSUB_N.Checked = True
                e.Handled = True
            Case (Keys.F8)
                ' F8 mirrors F5 with the sides exchanged. For ServePstn 1 or 2 with PLAYER1
                ' highlighted, it examines Points2 and rdoSUB_B.
                If rdoSUB_B.Enabled Then  '---　下組(後攻)-1 ----
                    Select Case ServePstn
                        Case 1 To 2
                            If sysInfo.caption.Contains("XP") Then
                                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                                    If Points2.Text = "AD" Then         '##' 
                                        rdoSUB_B.Checked = True         '##' 
                                    ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                                        rdoSUB_B.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                Else
                                    If Points1.Text = "AD" Then         '##' 
                                        rdoSUB_T.Checked = True         '##' 
                                    ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                                        rdoSUB_T.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                End If
                            Else
                                If PLAYER1.BackColor = SystemColors.Window Then
                                    If Points1.Text = "AD" Then         '##' 
                                        rdoSUB_T.Checked = True         '##' 
                                    ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                                        rdoSUB_T.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                Else
                                    If Points2.Text = "AD" Then         '##' 
                                        rdoSUB_B.Checked = True         '##' 
                                    ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                                        rdoSUB_B.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                End If
                            End If
                        ' Positions 3 and 4 again reverse which side F8 examines.
                        Case 3 To 4
                            If sysInfo.caption.Contains("XP") Then
                                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                                    If Points1.Text = "AD" Then         '##' 
                                        rdoSUB_T.Checked = True         '##' 
                                    ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                                        rdoSUB_T.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                Else
                                    If Points2.Text = "AD" Then         '##' 
                                        rdoSUB_B.Checked = True         '##' 
                                    ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                                        rdoSUB_B.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                End If
                            Else
                                If PLAYER1.BackColor = SystemColors.Window Then
                                    If Points2.Text = "AD" Then         '##' 
                                        rdoSUB_B.Checked = True         '##' 
                                    ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                                        rdoSUB_B.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                Else
                                    If Points1.Text = "AD" Then         '##' 
                                        rdoSUB_T.Checked = True         '##' 
                                    ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                                        rdoSUB_T.Checked = True         '##' 
                                    Else
                                        rdoSUB_N.Checked = True         '##' 
                                    End If
                                End If
                            End If
                    End Select
                    Call SUBTRACTION(0)
                End If
                ' As with F5, rdoSUB_N is reselected whether or not a subtraction ran.
                rdoSUB_N.Checked = True
                e.Handled = True
            Case (Keys.F10)
                ' F10 is marked handled and does nothing else.
                e.Handled = True
            Case Keys.F11, Keys.F12
                ' F11 and F12 mirror F1/F2 with the routines exchanged. ServePstn 1 or 2 with
                ' PLAYER1 highlighted calls ADDITION_B.
                If btnADD_B.Enabled Then '----- 下組(後攻)に加点 ----
                    Select Case ServePstn
                        Case 1 To 2
                            If sysInfo.caption.Contains("XP") Then
                                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                                    ADDITION_B() '####<NEW> 2013/04/28 [+H]
                                Else
                                    ADDITION_T() '####<NEW> 2013/04/28 [+H]
                                End If
                            Else
                                If PLAYER1.BackColor = SystemColors.Window Then
                                    ADDITION_T() '##
                                Else
                                    ADDITION_B() '##
                                End If
                            End If
                        Case 3 To 4
                            If sysInfo.caption.Contains("XP") Then
                                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                                    ADDITION_T()
                                Else
                                    ADDITION_B()
                                End If
                            Else
                                If PLAYER1.BackColor = SystemColors.Window Then
                                    ADDITION_B() '##
                                Else
                                    ADDITION_T() '##
                                End If
                            End If
                    End Select
                End If
                e.Handled = True
            Case (Keys.Escape)
                ' Escape acts only while btnADD_T is enabled. It restores the end-time colour and
                ' calls ResetWhileService with 5. Escape, Back and Delete do not set e.Handled.
                If btnADD_T.Enabled Then
                    End_Time.BackColor = SystemColors.Control
                    Call ResetWhileService(5, False) '##### 2011/11/04 6.4.4
                End If
                btnSTART.Focus()
            Case (Keys.Back)
                If btnFcancel.Enabled Then
                    ' FaultCount is checked before the question and again after it, so a fault is
                    ' cleared only if one is still recorded once Yes is chosen. Clearing calls
                    ' ResetWhileService with 2, zeroes the count, re-enables btnFault, disables
                    ' btnFcancel and returns Label14 to "First".
                    If FaultCount > 0 Then
                        Dim reply As DialogResult = MessageBox.Show("フォルトをキャンセルしますか？", "確認", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                        If reply = Windows.Forms.DialogResult.Yes Then
                            If FaultCount > 0 Then
                                End_Time.BackColor = SystemColors.Control
                                Call ResetWhileService(2, False) '##### 2011/11/04 6.4.4
                                FaultCount = 0
                                btnFault.Enabled = True
                                btnFcancel.Enabled = False    '### [+RE]
                                Label14.ForeColor = SystemColors.ControlText 'First-Fault All clear
                                Label14.Text = "First"
                                Label14.BorderStyle = BorderStyle.None
                            End If
                        End If
                    End If
                End If
                btnSTART.Focus()
            Case (Keys.Delete)
                If btnADD_T.Enabled Then
                    ' Delete records a service fault only while btnADD_T is enabled.
                    Call ServiceFault()
                End If
                btnSTART.Focus()
        End Select
        ' Every key press ends with focus on btnSTART, including keys not listed above.
        btnSTART.Focus()
    End Sub


    '-------------------------------------------------
    '＜入力ファイルの内容を画面に表示する＞
    '＜Sub ImportFileDisp>
    '-------------------------------------------------
    Private Sub ImportFileDisp()
        ' Replays one log entry from ListBox1, at index TimeCount, and advances the cursor. When
        ' TimeCount is at or past the entry count, the call does nothing.
        Dim InputData, InputData2 As String
        ' 入力ファイルの内容を読み込む
        If ListBox1.Items.Count > TimeCount Then
            InputData = CType(ListBox1.Items(TimeCount), String)
            ' InputData2 keeps "OK" when the current entry is the last one. "OK" has no "!", so a
            ' final entry is never skipped.
            InputData2 = "OK"
            If ListBox1.Items.Count > (TimeCount + 1) Then
                InputData2 = CType(ListBox1.Items(TimeCount + 1), String)
            End If
            ' ログ作成時に！マークがある場合
            If InputData2.Contains("!") Then '
                ' When the following entry contains "!", the current entry is not replayed.
                ' TimeCount is increased here and again below, so both the current entry and the
                ' "!" entry are passed over. Example: TimeCount 7 with a "!" in entry 8 ends at 9.
                TimeCount = TimeCount + 1
            Else
                If Strings.Left(InputData, 1) = "+" Then
                    ' ログから取り出した加点側を判定
                    TimeD.Text = Mid(InputData, 3, 8)
                    ' Remove(0, LastIndexOf(" ")) keeps the final space and everything after it,
                    ' so only the last token decides the side. Any "2" in that token calls
                    ' ADDITION_B; otherwise ADDITION_T runs. Example: an entry ending " 2" scores
                    ' through ADDITION_B.
                    InputData = InputData.Remove(0, InputData.LastIndexOf(" "))
                    If InputData.Contains("2") Then
                        Call ADDITION_B()
                    Else
                        Call ADDITION_T()
                    End If
                ElseIf Strings.Left(InputData, 1) = "-" Then
                    TimeD.Text = Mid(InputData, 3, 8)
                    InputData = InputData.Remove(0, InputData.LastIndexOf(" "))
                    If InputData.Contains("2") Then
                        ' A removed point whose last token contains "2" passes -1 to SUBTRACTION;
                        ' any other passes 1.
                        Call SUBTRACTION(-1)
                    Else
                        Call SUBTRACTION(1)
                    End If
                ElseIf InputData.Contains("$") Then
                    ' An entry containing "$" only updates the displayed time. Entries matching
                    ' none of these cases change nothing but still use up one step of TimeCount.
                    TimeD.Text = Mid(InputData, 3, 8)
                End If
            End If
            ' 現在位置を進める
            TimeCount = TimeCount + 1
        End If
    End Sub
End Class
