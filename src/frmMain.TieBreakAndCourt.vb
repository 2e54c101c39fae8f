' Decides whether a tie-break starts, tracks the serve position during it, and saves the score
' log. check_TIEBREAK decides by a prompt or by reading the loaded log list, then calls
' Go_TieBreak, which fixes the length and the first server. During the tie-break, TieReplaceServer
' advances ServePstn after each score change, and SUBTRACTION takes points back. Pictures 1 to 4
' paint themselves from ServePstn, and the player labels' back colours serve as the record of
' which player is highlighted, so colour and ServePstn change together. Picture 5 shows FileMode
' and, when clicked, writes the log list to OutputFile.
Imports System.IO

Partial Public Class frmMain
    ''' <summary>
    ''' Returns the shared TieBreak flag after possibly starting a tie-break; the flag is not
    ''' cleared here, so a True result can also come from an earlier call. g1 and g2 are game counts
    ''' compared with GameC; with directselect they are ignored and the current point score is
    ''' checked instead.
    ''' </summary>
    Private Function check_TIEBREAK(ByVal g1 As SByte, _
        ByVal g2 As SByte, Optional ByVal directselect As Boolean = False) As Boolean

        check_TIEBREAK = False
        Dim chktie As Boolean = False
        Dim ruleTie As Boolean = False
        Dim pts(1) As SByte
        ' TbreakC is reset so that Go_TieBreak asks for 7 or 10 points, unless the imported log
        ' line further down supplies the length.
        TbreakC = 0
        Label13.Visible = False
        Label13.ForeColor = SystemColors.ControlText

        If directselect Then

            ' Any text other than blank or "AD" goes through CByte, which throws an
            ' InvalidCastException if the text is not numeric.
            If Points1.Text = "" Then
                pts(0) = 0
            ElseIf Points1.Text = "AD" Then
                ' "AD" is no number; it counts as a point played.
                pts(0) = -1
            Else
                pts(0) = CByte(Points1.Text)
            End If

            If Points2.Text = "" Then
                pts(1) = 0
            ElseIf Points2.Text = "AD" Then
                pts(1) = -1
            Else
                pts(1) = CByte(Points2.Text)
            End If

            ' A hand-picked tie-break is accepted only while the match is running (the button
            ' reads "STOP"), at 0-0 points with FaultCount 0; "AD" became -1, so it never passes
            ' as 0. Otherwise a "tie-break cannot be selected now" warning appears and the check
            ' box is cleared again.
            If btnSTART.Text = "STOP" AndAlso pts(0) = 0 _
            AndAlso pts(1) = 0 AndAlso FaultCount = 0 Then

                Dim r1 As DialogResult

                ' The prompt asks whether to play a tie-break; only Yes sets chktie.
                r1 = MessageBox.Show("☆☆☆ タイ・ブレイクを行ないますか？ ☆☆☆     " _
                , "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                If r1 = Windows.Forms.DialogResult.Yes Then
                    chktie = True
                Else
                    chkTieBreak.Checked = False
                End If

            Else
                MessageBox.Show("現在タイ・ブレイクは選択できません！", "注意", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                chkTieBreak.Checked = False
            End If

        Else
            Dim setsplit() As String
            Dim set_c As SByte

            ' set_c is the number of sets already finished by both players together; a blank first
            ' counter counts as 0 without the second one being read.
            If SetCount1.Text = "" Then
                set_c = 0
            Else
                set_c = CSByte(SetCount1.Text) + CSByte(SetCount2.Text)
            End If

            ' Xor acts as Or here, because for a given chk2UP state only one of its sides can be
            ' true. Example with GameC 6: without 2UP, cb2 holds at g1 = 5, so 5-5 passes by the
            ' second part of the test below, while 6-6 passes by the first part through cb. With
            ' 2UP, cb2 holds at g1 = 6, so 6-5 also passes.
            Dim cb As Boolean = g1 Mod GameC = 0
            Dim cb2 As Boolean = (chk2UP.Checked = False AndAlso g1 = GameC - 1) Xor _
                                  (chk2UP.Checked AndAlso g1 = GameC)

            ' AndAlso binds tighter than OrElse, so this reads as ((cb Or cb2) AndAlso g2 Mod
            ' GameC = 0) OrElse (cb2 AndAlso g2 = GameC - 1).
            If (cb Or cb2) AndAlso g2 Mod GameC = 0 OrElse _
                (cb2 AndAlso g2 = GameC - 1) Then

                ' ruleTie marks the last set: SetC 3 with 2 sets played, or SetC 5 with 4 played.
                ' Other SetC values never set it.
                Select Case SetC
                    Case 3
                        If set_c = 2 Then
                            ruleTie = True
                        End If
                    Case 5
                        If set_c = 4 Then
                            ruleTie = True
                        End If
                End Select

                If FileMode < acsInfo.IMPORT Then  ' FileMode = 0, 1
                    If ruleTie Then
                        ' In the last set the prompt states that no tie-break will be played, and
                        ' only answering No starts one. In other sets the prompt asks whether to
                        ' play one, and Yes starts it.
                        If MessageBox.Show("★★★ タイ・ブレイクは行ないません！ ★★★     " _
                         , "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = _
                            Windows.Forms.DialogResult.No Then
                            chktie = True
                        End If
                    Else
                        If MessageBox.Show("☆☆☆ タイ・ブレイクを行ないますか？ ☆☆☆     " _
                            , "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = _
                        Windows.Forms.DialogResult.Yes Then
                            chktie = True
                        End If
                    End If

                Else  ' タイ・ブレイクをファイルより読み込む場合
                    ' In import mode the log decides instead of a prompt. The entry after
                    ' TimeCount must contain "TIE BREAK", and its fifth space-separated token, if
                    ' present, becomes TbreakC. With fewer tokens TbreakC stays 0 and Go_TieBreak
                    ' asks for the length.
                    If ListBox1.Items(TimeCount + 1).Contains("TIE BREAK") Then
                        chktie = True
                        setsplit = ListBox1.Items(TimeCount + 1).split(" ")
                        If setsplit.Length > 4 Then TbreakC = CByte(setsplit(4))
                    End If
                End If
            End If
        End If

        If chktie Then Go_TieBreak(directselect)

        check_TIEBREAK = TieBreak

    End Function

    ''' <summary>
    ''' Starts the tie-break by setting its length if unset, the first server and highlight, and the
    ''' TieBreak flag, then logs the start unless importing. directselect has no declared type, so
    ''' it arrives as Object and is used only as a condition.
    ''' </summary>
    Private Sub Go_TieBreak(ByVal directselect)

        Message.BackColor = SystemColors.Control
        Message.ForeColor = SystemColors.ControlText
        ' The notice says a tie-break is under way and ends are not changed.
        Message.Text = "タイ・ブレイクです。（エンド・チェンジは行ないません）"

        ' TbreakC is still 0 unless check_TIEBREAK read it from the log. Yes gives 7 points and No
        ' gives 10.
        If TbreakC = 0 Then

            Dim r2 As DialogResult

            r2 = MessageBox.Show(" ７ポイント制のタイ・ブレイクでよろしいですか？" _
                & vbCrLf & vbCrLf & "　　はい　 =　7 points" _
                & vbCrLf & "　　いいえ = 10 points", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

            If r2 = Windows.Forms.DialogResult.Yes Then
                TbreakC = 7
            Else
                TbreakC = 10
            End If

        End If

        chkTieBreak.Checked = True

        ' When the tie-break is picked by hand at 0-0, the server is unchanged and pTieBreak(0)
        ' records the player whose label is highlighted. With an XP caption the highlight colour
        ' is GradientInactiveCaption; otherwise any colour but Window counts as highlighted.
        ' Example: non-XP with PLAYER1 on Window gives pTieBreak(0) = 2.
        If directselect Then

            If sysInfo.caption.Contains("XP") Then
                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                    pTieBreak(0) = 1
                    pTieBreak(1) = 0
                Else
                    pTieBreak(0) = 2
                    pTieBreak(1) = 0
                End If
            Else
                If PLAYER1.BackColor = SystemColors.Window Then
                    pTieBreak(0) = 2
                    pTieBreak(1) = 0
                Else
                    pTieBreak(0) = 1
                    pTieBreak(1) = 0
                End If
            End If

        Else

            ' After a set-ending score the serve moves to the other pair: 1 or 2 becomes 3, and 3
            ' or 4 becomes 1. The highlight is then swapped and pTieBreak(0) takes the newly
            ' highlighted player. Any other ServePstn value is left as it is.
            Select Case ServePstn
                Case 1, 2
                    ServePstn = 3
                Case 3, 4
                    ServePstn = 1
            End Select

            Call PB_REFRESH()

            If sysInfo.caption.Contains("XP") Then

                If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                    PLAYER2.BackColor = SystemColors.GradientInactiveCaption
                    PLAYER1.BackColor = SystemColors.Window
                    pTieBreak(0) = 2
                    pTieBreak(1) = 0
                Else
                    PLAYER1.BackColor = SystemColors.GradientInactiveCaption
                    PLAYER2.BackColor = SystemColors.Window
                    pTieBreak(0) = 1
                    pTieBreak(1) = 0
                End If

            Else

                ' 背景色の切り替え
                If PLAYER1.BackColor = SystemColors.Window Then
                    ' The non-XP highlight colour is ChangeColor when chkBackColor is ticked, else
                    ' GradientActiveCaption, the same rule the court Paint handlers use.
                    If chkBackColor.Checked Then
                        PLAYER1.BackColor = ChangeColor
                    Else
                        PLAYER1.BackColor = SystemColors.GradientActiveCaption
                    End If
                    PLAYER2.BackColor = SystemColors.Window
                    pTieBreak(0) = 1
                    pTieBreak(1) = 0
                Else
                    If chkBackColor.Checked Then
                        PLAYER2.BackColor = ChangeColor
                    Else
                        PLAYER2.BackColor = SystemColors.GradientActiveCaption
                    End If
                    PLAYER1.BackColor = SystemColors.Window
                    pTieBreak(0) = 2
                    pTieBreak(1) = 0
                End If

            End If

        End If

        TieBreak = True
        CheckTotalGameCount(False)

        ' The number after "TIE BREAK" is the length that an import run reads back in
        ' check_TIEBREAK.
        If FileMode < acsInfo.IMPORT Then
            TimeRecord("#", String.Format("TIE BREAK {0}", TbreakC))
        End If

    End Sub

    ''' <summary>
    ''' Moves the serve position after a tie-break score change, given the new point totals. When p1
    ''' + p2 leaves 5 modulo 6 (totals 5, 11, 17 and so on), the next point completes a block of
    ''' six. A yellow end-change warning is then shown and the position is mirrored, 1 with 4 and 2
    ''' with 3, with the highlight unchanged.
    ''' </summary>
    Private Sub TieReplaceServer(ByVal p1 As SByte, ByVal p2 As SByte)

        If (p1 + p2) Mod 6 = 5 Then

            'エンド・チェンジ ハイライト
            Message.BackColor = Color.Yellow
            Message.ForeColor = SystemColors.ControlText
            Message.Text = "次のポイントの後、エンド・チェンジです。"

            Select Case ServePstn
                Case 1
                    ServePstn = 4
                    PB_REFRESH()
                Case 2
                    ServePstn = 3
                    PB_REFRESH()
                Case 3
                    ServePstn = 2
                    PB_REFRESH()
                Case 4
                    ServePstn = 1
                    PB_REFRESH()
            End Select

        Else

            ' Otherwise the message is cleared and the position steps in the cycle 1, 2, 3, 4, 1.
            ' The steps 1 to 2 and 3 to 4 keep the same server and repaint only that pair of
            ' pictures. The steps 2 to 3 and 4 to 1 hand the serve over by swapping the highlight
            ' and storing the new server in pTieBreak(1). Example: totals 2-1 with ServePstn 2
            ' give position 3 and a new server.
            Message.BackColor = SystemColors.Control
            Message.ForeColor = SystemColors.ControlText
            Message.Text = ""

            Select Case ServePstn
                Case 1
                    ServePstn = 2
                    PictureBox1.Refresh()
                    PictureBox2.Refresh()
                Case 2
                    ServePstn = 3
                    PB_REFRESH()
                    ' The swap uses the same colour rule as Go_TieBreak: with XP,
                    ' GradientInactiveCaption marks the highlighted label; elsewhere ChangeColor
                    ' or GradientActiveCaption does, and Window marks the other label.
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
                Case 3
                    ServePstn = 4
                    PictureBox3.Refresh()
                    PictureBox4.Refresh()
                Case 4
                    ServePstn = 1
                    PB_REFRESH()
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
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Takes back one point for the player chosen by btn or the rdoSUB radio buttons; btn defaults
    ''' to 0. In a tie-break the numeric score is lowered and TieReplaceServer moves the serve. In a
    ''' normal game the score steps back through the tennis values, and the serve moves within its
    ''' pair.
    ''' </summary>
    Private Sub SUBTRACTION(Optional ByVal btn As SByte = Nothing)
        Dim pts(1) As SByte

        ' During an end change, the end-change stopwatch restarts from 00:00 with a 100 ms timer
        ' tick, and EndTimeChange is set.
        If EndChange Then ' エンド・チェンジ中の場合
            EndChange = 5
            endcWatch.Reset()
            Timer1.Interval = 100
            End_Time.Text = String.Format("{0:00}:{1:00}", 0, 0)
            endcWatch.Start()
            EndTimeChange = True
        End If

        If End_Time.BackColor <> SystemColors.Control Then
            End_Time.BackColor = SystemColors.Control
        End If

        If TieBreak Then

            ' In a tie-break both point boxes are read as plain numbers, so non-numeric text would
            ' make CByte throw here.
            pts(0) = CByte(Points1.Text)
            pts(1) = CByte(Points2.Text)

            ' A positive btn picks player 1 and a negative one picks player 2. With btn 0, the
            ' rdoSUB_T and rdoSUB_B selection decides. A score of 0 is left as it is.
            If (rdoSUB_T.Checked Or btn > 0) AndAlso pts(0) > 0 Then
                pts(0) -= 1

                Select Case pts(0)

                    ' Back at 0: if the other player also shows "0", both back colours return to
                    ' Window (only outside import mode and with Srvcolor set), and both fore
                    ' colours are set to Window as well.
                    Case 0
                        Points1.Text = "0"

                        If Points2.Text = "0" Then
                            If FileMode < acsInfo.IMPORT AndAlso Srvcolor Then
                                If Points1.BackColor <> SystemColors.Window Then
                                    Points1.BackColor = SystemColors.Window
                                End If
                                If Points2.BackColor <> SystemColors.Window Then
                                    Points2.BackColor = SystemColors.Window
                                End If
                            End If
                            Points1.ForeColor = SystemColors.Window
                            Points2.ForeColor = SystemColors.Window
                        End If
                        rdoSUB_N.Checked = True
                    Case Else
                        ' Scores under 10 are centred and two-digit scores are right-aligned, so
                        ' lowering 10 to 9 switches the box back to centred.
                        If pts(0) < 10 Then
                            Points1.TextAlign = ContentAlignment.MiddleCenter
                        Else
                            Points1.TextAlign = ContentAlignment.MiddleRight
                        End If

                        Points1.Text = pts(0)
                End Select

                ' The "P-1" record is written only outside import mode. TieReplaceServer then
                ' receives the lowered totals and moves the serve by the same rule it applies
                ' after a point is won.
                If FileMode < acsInfo.IMPORT Then TimeRecord("-", "P-1")
                Call TieReplaceServer(pts(0), pts(1))

            ElseIf (rdoSUB_B.Checked Or btn < 0) AndAlso pts(1) > 0 Then
                pts(1) -= 1

                Select Case pts(1)
                    Case 0

                        Points2.Text = "0"
                        If Points1.Text = "0" Then
                            If FileMode < acsInfo.IMPORT AndAlso Srvcolor Then
                                If Points1.BackColor <> SystemColors.Window Then
                                    Points1.BackColor = SystemColors.Window
                                End If
                                If Points2.BackColor <> SystemColors.Window Then
                                    Points2.BackColor = SystemColors.Window
                                End If
                            End If
                            Points1.ForeColor = SystemColors.Window
                            Points2.ForeColor = SystemColors.Window
                        End If
                        rdoSUB_N.Checked = True

                    Case Else
                        If pts(1) < 10 Then
                            Points2.TextAlign = ContentAlignment.MiddleCenter
                        Else
                            Points2.TextAlign = ContentAlignment.MiddleRight
                        End If

                        Points2.Text = pts(1)

                End Select

                If FileMode < acsInfo.IMPORT Then TimeRecord("-", "P-2")
                Call TieReplaceServer(pts(0), pts(1))

            End If

        Else

            'サーブの位置を確認（サーブ権の変更？）
            If btn Or CSByte(rdoSUB_T.Checked = True) Or CSByte(rdoSUB_B.Checked = True) Then
                ' The test above ORs btn with CSByte of each radio state, where True converts to
                ' -1 and False to 0, so any non-zero btn or either checked radio passes. Example:
                ' btn 0 with rdoSUB_T checked gives 0 Or -1 Or 0 = -1, which is true. The serve
                ' then swaps within its pair, 1 with 2 or 3 with 4, and only that pair's pictures
                ' repaint.
                Select Case ServePstn
                    Case 1
                        ServePstn = 2
                        PictureBox1.Refresh()
                        PictureBox2.Refresh()
                    Case 2
                        ServePstn = 1
                        PictureBox1.Refresh()
                        PictureBox2.Refresh()
                    Case 3
                        ServePstn = 4
                        PictureBox3.Refresh()
                        PictureBox4.Refresh()
                    Case 4
                        ServePstn = 3
                        PictureBox3.Refresh()
                        PictureBox4.Refresh()
                End Select
            End If

            ' Player 1 steps back 15 to 0, 30 to 15, 40 to 30 and AD to 40. Any other text, such
            ' as "0", matches no case and leaves the score unchanged, although the serve position
            ' has already moved and "P-1" is still recorded.
            If rdoSUB_T.Checked Or btn > 0 Then 'プレイヤー１が選択中

                Select Case Points1.Text
                    Case "15"
                        Points1.TextAlign = ContentAlignment.MiddleCenter
                        Points1.Text = "0"
                        If Points2.Text = "0" Then '（2点差が同等？なので？）
                            If FileMode < acsInfo.IMPORT AndAlso Srvcolor Then
                                If Points1.BackColor <> SystemColors.Window Then
                                    Points1.BackColor = SystemColors.Window
                                End If
                                If Points2.BackColor <> SystemColors.Window Then
                                    Points2.BackColor = SystemColors.Window
                                End If
                            End If
                            Points1.ForeColor = SystemColors.Window
                            Points2.ForeColor = SystemColors.Window
                        End If
                        rdoSUB_N.Checked = True
                    Case "30"
                        Points1.Text = "15"
                    Case "40"
                        Points1.Text = "30"
                        Label13.Visible = False
                        Label13.ForeColor = SystemColors.ControlText
                        DeuceCount = 1
                        If Advtg < 0 Then Advtg = advInfo.SEMI

                    ' Leaving advantage resets player 1's box to the 139-point Microsoft Sans
                    ' Serif font and sets player 2's digits back to ControlText.
                    Case "AD"
                        Points1.Font = New Font("Microsoft Sans Serif", 139.0!)
                        Points1.Text = "40"
                        Points2.ForeColor = SystemColors.ControlText
                End Select

                If FileMode < acsInfo.IMPORT Then TimeRecord("-", "P-1")

            ElseIf rdoSUB_B.Checked Or btn < 0 Then 'プレイヤー２が選択中

                ' Player 2 mirrors the player-1 steps, with Points1 and Points2 swapped.
                Select Case Points2.Text
                    Case "15"
                        Points2.TextAlign = ContentAlignment.MiddleCenter
                        Points2.Text = "0"

                        If Points1.Text = "0" Then
                            If FileMode < acsInfo.IMPORT AndAlso Srvcolor Then
                                If Points1.BackColor <> SystemColors.Window Then
                                    Points1.BackColor = SystemColors.Window
                                End If
                                If Points2.BackColor <> SystemColors.Window Then
                                    Points2.BackColor = SystemColors.Window
                                End If
                            End If
                            Points1.ForeColor = SystemColors.Window
                            Points2.ForeColor = SystemColors.Window
                        End If
                        rdoSUB_N.Checked = True

                    Case "30"
                        Points2.Text = "15"
                    Case "40"
                        Points2.Text = "30"
                        Label13.Visible = False
                        Label13.ForeColor = SystemColors.ControlText
                        DeuceCount = 1
                        If Advtg < 0 Then Advtg = advInfo.SEMI
                    Case "AD"
                        Points2.Font = New Font("Microsoft Sans Serif", 139.0!)
                        Points2.Text = "40"
                        Points1.ForeColor = SystemColors.ControlText
                End Select

                If FileMode < acsInfo.IMPORT Then TimeRecord("-", "P-2")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each Paint handler reads ServePstn or FileMode, so this repaint must follow any change to
    ''' them.
    ''' </summary>
    Private Sub PB_REFRESH()
        PictureBox1.Refresh()
        PictureBox2.Refresh()
        PictureBox3.Refresh()
        PictureBox4.Refresh()
        PictureBox5.Refresh()
    End Sub

    ''' <summary>
    ''' Paints serve position 1. When ServePstn is 1, the whole picture takes the highlight colour
    ''' under the same XP and chkBackColor rule as the labels; otherwise it is cleared to Control
    ''' with a light-grey 88 by 53 box at (38, 0). Pictures 1 and 4 place the box at the top with a
    ''' band between y 53 and 63; pictures 2 and 3 place it at y 10 under a band from 0 to 10.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

        If ServePstn = 1 Then
            If sysInfo.caption.Contains("XP") Then
                e.Graphics.Clear(SystemColors.GradientInactiveCaption)
            Else
                If chkBackColor.Checked Then
                    e.Graphics.Clear(ChangeColor)
                Else
                    e.Graphics.Clear(SystemColors.GradientActiveCaption)
                End If
            End If
        Else
            e.Graphics.Clear(SystemColors.Control)
            e.Graphics.FillRectangle(Brushes.LightGray, 38, 0, 88, 53)
        End If

        e.Graphics.DrawRectangle(Pens.Black, 38, 0, 88, 53)

        e.Graphics.DrawLine(Pens.Black, 0, 63, 126, 63)
        e.Graphics.DrawLine(Pens.Black, 0, 53, 126, 53)
        e.Graphics.DrawLine(Pens.Black, 0, 0, 0, 63)
        e.Graphics.DrawLine(Pens.Black, 125, 0, 125, 63)

    End Sub

    ''' <summary>
    ''' Same scheme as picture 1 for position 2, with the box and outline moved down to y 10 and the
    ''' band at the top.
    ''' </summary>
    Private Sub PictureBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint

        If ServePstn = 2 Then
            If sysInfo.caption.Contains("XP") Then
                e.Graphics.Clear(SystemColors.GradientInactiveCaption)
            Else
                If chkBackColor.Checked Then
                    e.Graphics.Clear(ChangeColor)
                Else
                    e.Graphics.Clear(SystemColors.GradientActiveCaption)
                End If
            End If
        Else
            e.Graphics.Clear(SystemColors.Control)
            e.Graphics.FillRectangle(Brushes.LightGray, 38, 10, 88, 53)
        End If
        e.Graphics.DrawRectangle(Pens.Black, 38, 10, 88, 53)

        e.Graphics.DrawLine(Pens.Black, 0, 0, 126, 0)
        e.Graphics.DrawLine(Pens.Black, 0, 10, 126, 10)
        e.Graphics.DrawLine(Pens.Black, 0, 0, 0, 63)
        e.Graphics.DrawLine(Pens.Black, 125, 0, 125, 63)

    End Sub

    ''' <summary>
    ''' Position 3 puts the box at x 0, y 10, and draws its right edge at x 126 rather than 125.
    ''' </summary>
    Private Sub PictureBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox3.Paint

        If ServePstn = 3 Then
            If sysInfo.caption.Contains("XP") Then
                e.Graphics.Clear(SystemColors.GradientInactiveCaption)
            Else
                If chkBackColor.Checked Then
                    e.Graphics.Clear(ChangeColor)
                Else
                    e.Graphics.Clear(SystemColors.GradientActiveCaption)
                End If
            End If
        Else
            e.Graphics.Clear(SystemColors.Control)
            e.Graphics.FillRectangle(Brushes.LightGray, 0, 10, 88, 53)
        End If
        e.Graphics.DrawRectangle(Pens.Black, 0, 10, 88, 53)

        e.Graphics.DrawLine(Pens.Black, 0, 0, 126, 0)
        e.Graphics.DrawLine(Pens.Black, 0, 10, 126, 10)
        e.Graphics.DrawLine(Pens.Black, 0, 0, 0, 63)
        e.Graphics.DrawLine(Pens.Black, 126, 0, 126, 63)

    End Sub

    ''' <summary>
    ''' Position 4 puts the box at (0, 0) with the band at the bottom, the left-hand counterpart of
    ''' picture 1.
    ''' </summary>
    Private Sub PictureBox4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox4.Paint

        If ServePstn = 4 Then
            If sysInfo.caption.Contains("XP") Then
                e.Graphics.Clear(SystemColors.GradientInactiveCaption)
            Else
                If chkBackColor.Checked Then
                    e.Graphics.Clear(ChangeColor)
                Else
                    e.Graphics.Clear(SystemColors.GradientActiveCaption)
                End If
            End If
        Else
            e.Graphics.Clear(SystemColors.Control)
            e.Graphics.FillRectangle(Brushes.LightGray, 0, 0, 88, 53)
        End If
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, 88, 53)

        e.Graphics.DrawLine(Pens.Black, 0, 63, 126, 63)
        e.Graphics.DrawLine(Pens.Black, 0, 53, 126, 53)
        e.Graphics.DrawLine(Pens.Black, 0, 0, 0, 63)
        e.Graphics.DrawLine(Pens.Black, 126, 0, 126, 63)

    End Sub

    ''' <summary>
    ''' Draws a 16 by 8 triangle outline with a 5-pixel dot inside whose colour follows FileMode;
    ''' any other FileMode value leaves only the triangle.
    ''' </summary>
    Private Sub PictureBox5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox5.Paint

        ' △の中の丸: 赤はレコード(FileMode 1)、青はシミュレーション(2)、黄は保存中(3)、0 は丸なし
        e.Graphics.Clear(SystemColors.Control)
        Select Case FileMode
            Case acsInfo.EXPORT
                e.Graphics.FillEllipse(Brushes.Red, 6, 3, 5, 5)
            Case acsInfo.IMPORT
                e.Graphics.FillEllipse(Brushes.Blue, 6, 3, 5, 5)
            Case acsInfo.RECORD
                e.Graphics.FillEllipse(Brushes.Yellow, 6, 3, 5, 5)
        End Select
        e.Graphics.DrawPolygon(Pens.Black, New Point() {New Point(8, 0), New Point(0, 8), New Point(16, 8)})

    End Sub

    ''' <summary>
    ''' Without a license key (LicenseKey 0) only a notice appears. With FileMode equal to 1 the
    ''' user is asked whether to save the score so far, and Yes calls LogFileMake. In every other
    ''' mode the user is told to set an export destination from the File menu first.
    ''' </summary>
    Private Sub PictureBox5_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseClick

        If LicenseKey = 0 Then
            MessageBox.Show("　ライセンスキーを取得すると使用できるようになります。", "通　知", _
              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf FileMode = 1 Then

            Dim r As DialogResult = MessageBox.Show("ここまでのスコアを保存しますか？" _
                & vbCrLf & vbCrLf & "はい: 保存する　/　いいえ: 保存しない" _
                , "選　択", MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                             MessageBoxDefaultButton.Button1)

            If r = Windows.Forms.DialogResult.Yes Then
                Call LogFileMake()
            End If

        Else
            MessageBox.Show("　先に「ファイル」メニューの「エクスポート」で" _
                & vbCrLf & "　保存先を設定して下さい。", "通　知", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Overwrites OutputFile with every ListBox1 entry, one per line, in Encoding.Default. FileMode
    ''' is set to RECORD and repainted for the duration, so the marker turns yellow, and is restored
    ''' afterwards.
    ''' </summary>
    Private Sub LogFileMake()
        Dim mode As SByte = FileMode 'オーナードローするために一時的にFileModeを保存中にする
        FileMode = acsInfo.RECORD
        PictureBox5.Refresh()

        Dim idx As Integer
        Dim sw As StreamWriter

        ' If OutputFile was last written on an earlier day, it is renamed to the backup name
        ' before the new file is written, and a backup from an earlier day is deleted first. A
        ' backup already written today is kept, and OutputFile is then simply overwritten.
        ' Example: output from yesterday and backup from last week means the backup is deleted and
        ' yesterday's file becomes the new backup.
        If File.Exists(OutputFile) Then

            Dim dtNow As Date = Date.Now
            Dim dtFile As Date = File.GetLastWriteTime(OutputFile)

            If Not Date.Equals(dtNow.Date, dtFile.Date) Then

                ' String.Replace changes every "txt" in the path, not only the extension.
                Dim filebak As String = OutputFile.Replace("txt", "bak")

                If File.Exists(filebak) Then

                    dtFile = File.GetLastWriteTime(filebak)

                    If Not Date.Equals(dtNow.Date, dtFile.Date) Then
                        File.Delete(filebak)
                        ' RenameFile takes a bare file name, so the path up to the last backslash
                        ' is cut off; the backup stays in OutputFile's folder.
                        My.Computer.FileSystem.RenameFile( _
                                OutputFile, filebak.Remove(0, filebak.LastIndexOf("\") + 1))
                    End If

                Else
                    My.Computer.FileSystem.RenameFile( _
                            OutputFile, filebak.Remove(0, filebak.LastIndexOf("\") + 1))
                End If

            End If

        End If

        sw = New StreamWriter(OutputFile, False, System.Text.Encoding.Default)

        ' idx runs from 1 to Count and reads item idx - 1, so an empty list produces an empty
        ' file.
        For idx = 1 To ListBox1.Items.Count
            sw.WriteLine(ListBox1.Items(idx - 1))
        Next idx

        sw.Close()

        FileMode = mode
        PictureBox5.Refresh()

    End Sub

    ''' <summary>
    ''' Opens the license dialog modally. A LicenseKey of 1 afterwards enables the Export menu and
    ''' disables this item, and the dialog is disposed after focus returns to btnSTART.
    ''' </summary>
    Private Sub ライセンスキーToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ライセンスキーToolStripMenuItem.Click
        Dim d As New frmLicense
        d.ShowDialog()

        If LicenseKey = 1 Then
            エクスポートToolStripMenuItem.Enabled = True
            ライセンスキーToolStripMenuItem.Enabled = False
        End If

        btnSTART.Focus()
        d.Dispose()

    End Sub

    Private Sub マッチアップToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles マッチアップToolStripMenuItem.Click

        ' A new frmCombination is created on every click but shown only when
        ' Registfile\namelist.txt exists relative to the current directory, and the menu item is
        ' then disabled. Without the file, a notice says the member file is missing and should be
        ' created from the Tools menu's Entry item first.
        CombinationForm = New frmCombination
        If File.Exists(".\Registfile\namelist.txt") Then
            CombinationForm.Show()
            マッチアップToolStripMenuItem.Enabled = False
        Else
            MessageBox.Show("　メンバー登録ファイル -namelist- が見当たりませんので" _
                & vbCrLf & "　申し訳ございませんが、この機能はご利用できません！" _
                & vbCrLf & vbCrLf & "　「ツール」メニューから「エントリー」を選択して頂いて" _
                & vbCrLf & "　メンバー登録ファイルを作成した後にご利用下さい。", "通　知", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Clicking a player's label scores for that player, but only while that player's add button is
    ''' enabled.
    ''' </summary>
    Private Sub PLAYER1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PLAYER1.Click

        ' ポイント入力有効時
        If btnADD_T.Enabled Then ADDITION_T()

    End Sub

    Private Sub PLAYER2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PLAYER2.Click
        ' ポイント入力有効時
        If btnADD_B.Enabled Then ADDITION_B()

    End Sub

    ''' <summary>
    ''' Clicks on pictures 3 and 4 score a point, gated by btnADD_B alone. With the serve at 1 or 2
    ''' the point goes to the player whose label is not highlighted; with the serve at 3 or 4 it
    ''' goes to the highlighted one. Example, non-XP: ServePstn 2 with PLAYER1 on Window calls
    ''' ADDITION_T.
    ''' </summary>
    Private Sub PictureBox34_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseClick, PictureBox4.MouseClick

        ' ポイント入力有効時
        If btnADD_B.Enabled Then

            Select Case ServePstn

                Case 1, 2

                    If sysInfo.caption.Contains("XP") Then

                        If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                            ADDITION_B()
                        Else
                            ADDITION_T()
                        End If
                    Else

                        ' 背景色による判断
                        If PLAYER1.BackColor = SystemColors.Window Then
                            ADDITION_T()
                        Else
                            ADDITION_B()
                        End If

                    End If

                Case 3, 4

                    If sysInfo.caption.Contains("XP") Then

                        If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then
                            ADDITION_T()
                        Else
                            ADDITION_B()
                        End If
                    Else

                        ' 背景色による時の判断
                        If PLAYER1.BackColor = SystemColors.Window Then
                            ADDITION_B()
                        Else
                            ADDITION_T()
                        End If

                    End If

            End Select

        End If

    End Sub

End Class
