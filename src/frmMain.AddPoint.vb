' Scores one point for either side of a tennis-style scoreboard and turns score totals into status
' text. ADDITION_T and ADDITION_B mirror each other: each advances its own side's point label and
' resets the serve marker and message banner. The label moves as a plain count in a tiebreak, or
' along 0, 15, 30, 40, AD otherwise, and INCREMENT is called with "TOP" or "BTM" once the point
' wins the game or tiebreak. Both share form state such as FileMode, EndChange, ServePstn, Advtg,
' DeuceCount and FaultCount, and the Points labels' text, font and colours serve as the running
' score. Make_Status builds an English announcement from a winner index and two counts, and
' SetPointNowGame copies the current set score into the first empty result slot of the highlighted
' row on CombinationForm.
Partial Public Class frmMain
    Private Sub ADDITION_T()

        ' Index 0 holds the top side and index 1 the bottom side; both arrays are SByte, which
        ' holds values from -128 to 127.
        Dim GameCount(1), Points(1) As SByte
        ' A blank game box counts as zero games; non-numeric text makes CByte throw.
        If GameCount1.Text = "" Then GameCount(0) = 0 Else GameCount(0) = CByte(GameCount1.Text)
        If GameCount2.Text = "" Then GameCount(1) = 0 Else GameCount(1) = CByte(GameCount2.Text)

        ' The point is logged by TimeRecord only when FileMode is below acsInfo.IMPORT; the same
        ' test gates the timer reset here and the fault reset at the end.
        If FileMode < acsInfo.IMPORT Then TimeRecord("+", "P-1")

        If Me.rdoSUB_N.Checked = False Then Me.rdoSUB_N.Checked = True
        ' In IMPORT mode the timer is only sped up when EndChange is already nonzero, and
        ' EndChange itself is left alone.
        If FileMode = acsInfo.IMPORT Then If EndChange Then Me.Timer1.Interval = 100

        ' In the other modes every point sets EndChange to 2 and resets endcWatch to zero; the
        ' watch is started again at the end of the method.
        If FileMode < acsInfo.IMPORT Then
            EndChange = 2
            endcWatch.Reset()
            Me.Timer1.Interval = 100
        End If

        ' Any highlight on End_Time is cleared as soon as a point is played.
        If Me.End_Time.BackColor <> SystemColors.Control Then
            Me.End_Time.BackColor = SystemColors.Control
        End If

        ' Tiebreak points are plain integers counted up by one, so the 15/30/40 logic below is
        ' skipped entirely.
        If TieBreak Then
            If Me.chkTieBreak.Enabled Then Me.chkTieBreak.Enabled = False

            ' Only the top count changes; the bottom count is read so that the total and the lead
            ' can be checked.
            Points(0) = CByte(Me.Points1.Text) + 1
            Points(1) = CByte(Me.Points2.Text)

            Me.Points1.Text = CStr(Points(0))
            ' A Window foreground is the colour the 40/AD branch below gives the opponent's label,
            ' so the first tiebreak point restores both labels to normal centred text; otherwise
            ' two-digit counts are right-aligned.
            If Me.Points1.ForeColor = SystemColors.Window Then
                Me.Points1.ForeColor = SystemColors.ControlText
                Me.Points1.TextAlign = ContentAlignment.MiddleCenter
                Me.Points2.ForeColor = SystemColors.ControlText
                Me.Points2.TextAlign = ContentAlignment.MiddleCenter
            ElseIf Me.Points1.Text.Length > 1 Then
                Me.Points1.TextAlign = ContentAlignment.MiddleRight
            End If

            ' The Mod result is used as a Boolean: a nonzero remainder calls Tie_Server, and a
            ' total that is a multiple of 6 calls Tie_EndChange. For example 4-2 gives 6 and an
            ' end change, while 4-1 gives 5 and only a server update.
            If (Points(0) + Points(1)) Mod 6 Then
                Tie_Server(Points(0), Points(1))
            Else
                Tie_EndChange(Points(0), Points(1))
            End If
            Me.PB_REFRESH()

            ' A side wins the tiebreak on reaching TbreakC with a lead of at least two. With
            ' TbreakC = 7, 7-5 calls INCREMENT, 7-6 does not, and 9-7 does.
            If (Points(0) > TbreakC - 1 Or Points(1) > TbreakC - 1) And Math.Abs(Points(0) - Points(1)) > 1 Then
                INCREMENT("TOP")
            End If
        Else '*** TEIBREAK ジャナイ時 ************************************************
            ' The serve marker swaps between the two positions of the current pair, 1 with 2 or 3
            ' with 4, and only those two picture boxes are repainted; any other ServePstn value is
            ' left unchanged.
            Select Case ServePstn
                Case 1, 2
                    If ServePstn = 1 Then ServePstn = 2 Else ServePstn = 1
                    Me.PictureBox1.Refresh()
                    Me.PictureBox2.Refresh()
                Case 3, 4
                    If ServePstn = 3 Then ServePstn = 4 Else ServePstn = 3
                    Me.PictureBox3.Refresh()
                    Me.PictureBox4.Refresh()
            End Select

            Dim EndGameCount As Integer
            ' Branching on the top side's current text walks 0, 15, 30, 40. A point won at AD, at
            ' 40 against less than 40, or under no-advantage ends the game through INCREMENT. Text
            ' matching no case changes no score.
            Select Case Me.Points1.Text
                Case "0"
                    ' "0" here means the first point of a game, so this branch also prepares the
                    ' between-games banner.
                    EndGameCount = GameCount_Calculator()

                    Me.Message.ForeColor = SystemColors.ControlText
                    If (Me.NewBall > 0) Then
                        ' New balls follow a fixed cycle: after NewBall games past the offsets,
                        ' then every NewBall + 2 games. With NewBall = 7 and both offsets 0,
                        ' EndGameCount 6 gives 6+1-7 = 0 and 0 Mod 9 = 0, so the orange banner
                        ' appears; 15 gives 9 Mod 9 = 0 again.
                        If ((EndGameCount + 1 - Me.OffsetGameCount - Me.ReStartGameCount - Me.NewBall) Mod (Me.NewBall + 2) = 0) Then
                            Me.Message.BackColor = System.Drawing.Color.OrangeRed
                            If (GameCount(0) + GameCount(1) Mod (Me.GameC * 2) = (Me.GameC * 2) - 1) Then
                                Me.Message.Text = "次のセットの始まりでニューボールに交換します。(次のゲームがタイブレイクの場合は次のセットの１ゲーム終了時に交換します)"
                            Else
                                Me.Message.Text = "次のゲームは、ニューボールを使用します。"
                            End If
                        Else
                            ' Off the new-ball cycle, a banner whose text contains ゲーム or セット is
                            ' replaced by the yellow end-change text, and any other text is
                            ' cleared.
                            If (Me.Message.Text.Contains("ゲーム") Or Me.Message.Text.Contains("セット")) Then
                                Me.Message.BackColor = System.Drawing.Color.Yellow
                                Me.Message.Text = "このゲームの後、エンド・チェンジです。"
                            Else
                                Me.Message.BackColor = SystemColors.Control
                                Me.Message.Text = ""
                            End If
                        End If
                    Else
                        ' Without new balls, only ゲーム in the current text leads to the yellow
                        ' end-change banner.
                        If (Me.Message.Text.Contains("ゲーム")) Then
                            Me.Message.BackColor = System.Drawing.Color.Yellow
                            Me.Message.Text = "このゲームの後、エンド・チェンジです。"
                        Else
                            Me.Message.BackColor = SystemColors.Control
                            Me.Message.Text = ""
                        End If
                    End If

                    ' SetPointColor is applied only in modes below IMPORT with Srvcolor set,
                    ' before the labels are reset below.
                    If Me.FileMode < acsInfo.IMPORT Then
                        If Me.Srvcolor = True Then
                            SetPointColor()
                        End If
                    End If
                    ' Going from 0 to 15 right-aligns the two-digit text and restores both
                    ' foregrounds, undoing any Window colour left on a label from an earlier AD.
                    Me.Points1.TextAlign = ContentAlignment.MiddleRight
                    Me.Points1.ForeColor = SystemColors.ControlText
                    Me.Points1.Text = "15"
                    Me.Points2.ForeColor = SystemColors.ControlText

                Case "15"
                    Me.Points1.Text = "30"

                Case "30"
                    Me.Points1.Text = "40"
                    ' Reaching 40-40 shows a banner only for SEMI (black text) and NOAD (red
                    ' text); ADVN shows nothing at the first deuce.
                    If Me.Points2.Text = "40" Then
                        Select Case Me.Advtg
                            Case advInfo.SEMI
                                Me.Label13.ForeColor = SystemColors.ControlText
                                Me.Label13.Text = "SEMI ADVANTAGE"
                                Me.Label13.Visible = True
                            Case advInfo.NOAD
                                Me.Label13.ForeColor = System.Drawing.Color.Red
                                Me.Label13.Text = "NO ADVANTAGE"
                                Me.Label13.Visible = True
                        End Select
                    End If

                Case "40"
                    ' At 40 the outcome depends on the advantage rule and on the bottom side's
                    ' text.
                    Select Case Me.Advtg
                        Case advInfo.ADVN, advInfo.SEMI
                            ' From 40-40 the top side takes AD. The bottom label's foreground is
                            ' recoloured to match its background, and the top font drops to 110
                            ' for the two letters.
                            If Me.Points2.Text = "40" Then
                                If Me.FileMode < acsInfo.IMPORT Then
                                    If Me.Srvcolor = True Then
                                        ' A non-Window background on the bottom label is matched
                                        ' by a foreground from the same family:
                                        ' GradientInactiveCaption when the caption contains "XP",
                                        ' ChangeColor when chkBackColor is checked, else
                                        ' GradientActiveCaption.
                                        If Me.Points2.BackColor <> SystemColors.Window Then
                                            If Me.sysInfo.caption.Contains("XP") Then
                                                Me.Points2.ForeColor = SystemColors.GradientInactiveCaption
                                            ElseIf Me.chkBackColor.Checked Then
                                                Me.Points2.ForeColor = Me.ChangeColor
                                            Else
                                                Me.Points2.ForeColor = SystemColors.GradientActiveCaption
                                            End If
                                        Else
                                            Me.Points2.ForeColor = SystemColors.Window
                                        End If
                                    Else
                                        Me.Points2.ForeColor = SystemColors.Window
                                    End If
                                Else
                                    Me.Points2.ForeColor = SystemColors.Window
                                End If
                                Me.Points1.Font = New Font( _
                                       "Microsoft Sans Serif", _
                                       110.0!)
                                Me.Points1.Text = "AD"
                            ElseIf Me.Points2.Text = "AD" Then
                                ' Winning the point against the bottom side's AD returns to 40-40:
                                ' its font goes back to 139 and the top digits are shown in normal
                                ' colour again.
                                Me.Points2.Font = New Font( _
                                   "Microsoft Sans Serif", _
                                   139.0!)
                                Me.Points2.Text = "40"
                                Me.Points1.ForeColor = SystemColors.ControlText

                                Me.Label13.ForeColor = SystemColors.ControlText
                                ' DeuceCount counts returns to deuce. Under ADVN the label is made
                                ' visible when the count reaches 2, and nothing here hides it
                                ' again.
                                DeuceCount = DeuceCount + 1
                                If Me.Advtg = advInfo.ADVN Then
                                    Me.Label13.Text = "Deuce :  " & DeuceCount & " times"
                                    If DeuceCount = 2 Then
                                        Me.Label13.Visible = True
                                    End If
                                Else
                                    ' Under SEMI the first return to deuce turns the label red and
                                    ' moves Advtg off SEMI, so the next point at 40 reaches the
                                    ' Case Else branch and decides the game.
                                    Me.Label13.ForeColor = System.Drawing.Color.Red
                                    Me.Advtg = -1
                                End If
                            Else
                                ' The bottom side is below 40 here, so this point wins the game
                                ' outright.
                                INCREMENT("TOP")
                            End If
                        Case advInfo.NOAD
                            ' Under no-advantage a point at 40 always wins, including the deciding
                            ' point at 40-40.
                            INCREMENT("TOP")
                        Case Else
                            ' Any other Advtg value lands here, including the -1 set above for
                            ' semi-advantage; the label is hidden and the game is awarded.
                            Me.Label13.Visible = False
                            INCREMENT("TOP")
                            'Ａｄｖa　Ｃａｎｃｅｌの場合、FaultCount＝"CANCEL"を残す：Point2の入れ替わり時にクリアする
                            If Me.ListBox1.Items( _
                                (Me.ListBox1.Items.Count - 1)).Contains("CANCEL") Then
                                ' If the last ListBox1 entry contains CANCEL the label is shown
                                ' again and Advtg is left as it is; otherwise SEMI is restored for
                                ' the next game. ListBox1 must hold at least one item here, or
                                ' reading index Count - 1 throws.
                                Me.Label13.Visible = True
                            Else
                                Me.Advtg = advInfo.SEMI
                                Me.Label13.ForeColor = SystemColors.ControlText
                            End If
                    End Select
                Case "AD"
                    ' A point won while holding AD ends the game.
                    INCREMENT("TOP")
            End Select
        End If 'ーーー） TIEBREAK                                 ********************

        ' Points scored outside IMPORT mode reset the serve state to a first serve: FaultCount 0,
        ' Fault enabled, cancel disabled, and endcWatch counting again after the reset above.
        If Me.FileMode < acsInfo.IMPORT Then
            Me.FaultCount = 0
            Me.Label14.ForeColor = SystemColors.ControlText
            Me.Label14.Text = "First"
            Me.Label14.BorderStyle = BorderStyle.None
            Me.btnFault.Enabled = True
            Me.btnFcancel.Enabled = False
            Me.endcWatch.Start()
            Me.EndTimeChange = True       'TimeChangeタイマーのストップ＆スタートを行う
        End If

        ' Focus returns to btnSTART after each point.
        Me.btnSTART.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors ADDITION_T for the side shown in Points2 and GameCount2: the roles of the two Points
    ''' labels are swapped and INCREMENT receives "BTM".
    ''' </summary>
    Private Sub ADDITION_B()

        Dim GameCount(1), Points(1) As SByte
        If Me.GameCount1.Text = "" Then GameCount(0) = 0 Else GameCount(0) = CByte(Me.GameCount1.Text)
        If Me.GameCount2.Text = "" Then GameCount(1) = 0 Else GameCount(1) = CByte(Me.GameCount2.Text)

        ' The log tag for this side is "P-2".
        If FileMode < acsInfo.IMPORT Then TimeRecord("+", "P-2")

        If Me.rdoSUB_N.Checked = False Then Me.rdoSUB_N.Checked = True
        If FileMode = acsInfo.IMPORT Then If EndChange Then Me.Timer1.Interval = 100

        If FileMode < acsInfo.IMPORT Then
            EndChange = 2
            endcWatch.Reset()
            Me.Timer1.Interval = 100
        End If

        If Me.End_Time.BackColor <> SystemColors.Control Then
            Me.End_Time.BackColor = SystemColors.Control
        End If

        If TieBreak Then
            If Me.chkTieBreak.Enabled Then Me.chkTieBreak.Enabled = False

            Points(0) = CByte(Me.Points1.Text)
            ' Only the bottom count is raised here.
            Points(1) = CByte(Me.Points2.Text) + 1

            Me.Points2.Text = CStr(Points(1))
            If Me.Points2.ForeColor = SystemColors.Window Then
                Me.Points1.ForeColor = SystemColors.ControlText
                Me.Points1.TextAlign = ContentAlignment.MiddleCenter
                Me.Points2.ForeColor = SystemColors.ControlText
                Me.Points2.TextAlign = ContentAlignment.MiddleCenter
            ElseIf Me.Points2.Text.Length > 1 Then
                Me.Points2.TextAlign = ContentAlignment.MiddleRight
            End If

            ' Same end-change rule as the top side: totals that are multiples of 6 call
            ' Tie_EndChange.
            If (Points(0) + Points(1)) Mod 6 Then
                Tie_Server(Points(0), Points(1))
            Else
                Tie_EndChange(Points(0), Points(1))
            End If
            Me.PB_REFRESH()

            ' This is the same win test as for the top side: TbreakC reached with a two-point
            ' lead, for example 8-6 with TbreakC = 7.
            If (Points(0) > TbreakC - 1 Or Points(1) > TbreakC - 1) And Math.Abs(Points(0) - Points(1)) > 1 Then
                INCREMENT("BTM")
            End If
        Else '*** TEIBREAK ジャナイ時 ************************************************
            Select Case Me.ServePstn
                Case 1, 2
                    If Me.ServePstn = 1 Then Me.ServePstn = 2 Else Me.ServePstn = 1
                    Me.PictureBox1.Refresh()
                    Me.PictureBox2.Refresh()
                Case 3, 4
                    If Me.ServePstn = 3 Then Me.ServePstn = 4 Else Me.ServePstn = 3
                    Me.PictureBox3.Refresh()
                    Me.PictureBox4.Refresh()
            End Select

            Dim EndGameCount As Integer
            ' The walk follows the bottom side's text, and the top label takes the opponent's role
            ' in every check below.
            Select Case Me.Points2.Text
                Case "0"
                    EndGameCount = GameCount_Calculator()

                    Me.Message.ForeColor = SystemColors.ControlText
                    If (Me.NewBall > 0) Then
                        ' The cycle matches the top side; with NewBall = 9 and no offsets the
                        ' banner first appears when EndGameCount is 8 and then every 11 games,
                        ' since 19+1-9 = 11.
                        If ((EndGameCount + 1 - Me.OffsetGameCount - Me.ReStartGameCount - Me.NewBall) Mod (Me.NewBall + 2) = 0) Then
                            Me.Message.BackColor = System.Drawing.Color.OrangeRed
                            If (GameCount(0) + GameCount(1) Mod (Me.GameC * 2) = (Me.GameC * 2) - 1) Then
                                Me.Message.Text = "次のセットの始まりでニューボールに交換します。(次のゲームがタイブレイクの場合は次のセットの１ゲーム終了時に交換します)"
                            Else
                                Me.Message.Text = "次のゲームは、ニューボールを使用します。"
                            End If
                        Else
                            If (Me.Message.Text.Contains("ゲーム") Or Me.Message.Text.Contains("セット")) Then
                                Me.Message.BackColor = System.Drawing.Color.Yellow
                                Me.Message.Text = "このゲームの後、エンド・チェンジです。"
                            Else
                                Me.Message.BackColor = SystemColors.Control
                                Me.Message.Text = ""
                            End If
                        End If
                    Else
                        If (Me.Message.Text.Contains("ゲーム")) Then
                            Me.Message.BackColor = System.Drawing.Color.Yellow
                            Me.Message.Text = "このゲームの後、エンド・チェンジです。"
                        Else
                            Me.Message.BackColor = SystemColors.Control
                            Me.Message.Text = ""
                        End If
                    End If

                    If Me.FileMode < acsInfo.IMPORT Then
                        If Me.Srvcolor = True Then
                            SetPointColor()
                        End If
                    End If
                    ' Going from 0 to 15 for the bottom side also clears any Window foreground
                    ' left on the top label.
                    Me.Points2.TextAlign = ContentAlignment.MiddleRight
                    Me.Points2.ForeColor = SystemColors.ControlText
                    Me.Points2.Text = "15"
                    Me.Points1.ForeColor = SystemColors.ControlText

                Case "15"
                    Me.Points2.Text = "30"

                Case "30"
                    Me.Points2.Text = "40"
                    ' The banner rule at 40-40 is shared with the top side.
                    If Me.Points1.Text = "40" Then
                        Select Case Me.Advtg
                            Case advInfo.SEMI
                                Me.Label13.ForeColor = SystemColors.ControlText
                                Me.Label13.Text = "SEMI ADVANTAGE"
                                Me.Label13.Visible = True
                            Case advInfo.NOAD
                                Me.Label13.ForeColor = System.Drawing.Color.Red
                                Me.Label13.Text = "NO ADVANTAGE"
                                Me.Label13.Visible = True
                        End Select
                    End If

                Case "40"
                    Select Case Me.Advtg
                        Case advInfo.ADVN, advInfo.SEMI
                            ' The bottom side takes AD from 40-40; the top label's foreground gets
                            ' the same colour choice and the bottom font shrinks to 110.
                            If Me.Points1.Text = "40" Then
                                If Me.FileMode < acsInfo.IMPORT Then
                                    If Me.Srvcolor = True Then
                                        If Me.Points1.BackColor <> SystemColors.Window Then
                                            If Me.sysInfo.caption.Contains("XP") Then
                                                Me.Points1.ForeColor = SystemColors.GradientInactiveCaption
                                            ElseIf Me.chkBackColor.Checked Then
                                                Me.Points1.ForeColor = Me.ChangeColor
                                            Else
                                                Me.Points1.ForeColor = SystemColors.GradientActiveCaption
                                            End If
                                        Else
                                            Me.Points1.ForeColor = SystemColors.Window
                                        End If
                                    Else
                                        Me.Points1.ForeColor = SystemColors.Window
                                    End If
                                Else
                                    Me.Points1.ForeColor = SystemColors.Window
                                End If
                                Me.Points2.Font = New Font( _
                                       "Microsoft Sans Serif", _
                                       110.0!)
                                Me.Points2.Text = "AD"
                            ElseIf Me.Points1.Text = "AD" Then
                                ' Losing the top side's AD returns to 40-40: the top font goes
                                ' back to 139, the bottom digits return to normal colour, and
                                ' DeuceCount goes up.
                                Me.Points1.Font = New Font( _
                                   "Microsoft Sans Serif", _
                                   139.0!)
                                Me.Points1.Text = "40"
                                Me.Points2.ForeColor = SystemColors.ControlText

                                Me.Label13.ForeColor = SystemColors.ControlText
                                DeuceCount = DeuceCount + 1
                                If Me.Advtg = advInfo.ADVN Then
                                    Me.Label13.Text = "Deuce :  " & DeuceCount & " times"
                                    If DeuceCount = 2 Then
                                        Me.Label13.Visible = True
                                    End If
                                Else
                                    Me.Label13.ForeColor = System.Drawing.Color.Red
                                    ' This is the same semi-advantage hand-off, so the next point
                                    ' at 40 is decided in Case Else.
                                    Me.Advtg = -1
                                End If
                            Else
                                INCREMENT("BTM")
                            End If
                        Case advInfo.NOAD
                            INCREMENT("BTM")

                        Case Else
                            Me.Label13.Visible = False
                            ' The game goes to the bottom side, then the CANCEL check on the last
                            ' ListBox1 entry decides whether SEMI is restored.
                            INCREMENT("BTM")

                            'Ａｄｖa　Ｃａｎｃｅｌの場合、FaultCount＝"CANCEL"を残す：Point2の入れ替わり時にクリアする
                            If Me.ListBox1.Items( _
                                (Me.ListBox1.Items.Count - 1)).Contains("CANCEL") Then
                                Me.Label13.Visible = True
                            Else
                                Me.Advtg = advInfo.SEMI
                                Me.Label13.ForeColor = SystemColors.ControlText
                            End If
                    End Select
                Case "AD"
                    INCREMENT("BTM")
            End Select
        End If 'ーーー） TIEBREAK                                 ********************

        ' This is the same fault and timer reset as for the top side, skipped in IMPORT mode and
        ' above.
        If Me.FileMode < acsInfo.IMPORT Then
            Me.FaultCount = 0
            Me.Label14.ForeColor = SystemColors.ControlText
            Me.Label14.Text = "First"
            Me.Label14.BorderStyle = BorderStyle.None
            Me.btnFault.Enabled = True
            Me.btnFcancel.Enabled = False
            Me.endcWatch.Start()
            Me.EndTimeChange = True       'TimeChangeタイマーのストップ＆スタートを行う
        End If

        Me.btnSTART.Focus()
    End Sub

    ''' <summary>
    ''' Builds an English announcement from the kind text, the winner's name and a game or set count
    ''' with the larger figure first. wonby 1 names PLAYER1 and 2 names PLAYER2; any other value
    ''' leaves Message1 empty, so an empty string is returned.
    ''' </summary>
    Private Function Make_Status( _
        ByVal wonby As Byte, _
        ByVal kind As String, _
        ByVal c1 As SByte, _
        ByVal c2 As SByte) As String

        Dim Message1 As String = ""
        Dim Message2 As String = ""
        Dim Message3 As String = ""
        Dim Name1 As String = ""
        Dim Name2 As String = ""

        ' Doubles names are two lines in a label, and each line break becomes " and ". Only
        ' PLAYER1 is tested, and both labels are converted or copied on that result.
        If PLAYER1.Text.Contains(Chr(13) & Chr(10)) Then
            Name1 = PLAYER1.Text.Replace(Chr(13) & Chr(10), " and ")
            Name2 = PLAYER2.Text.Replace(Chr(13) & Chr(10), " and ")
        Else
            Name1 = PLAYER1.Text
            Name2 = PLAYER2.Text
        End If

        ' The count text puts the larger figure first and uses the singular only when that figure
        ' is 1. For example c1 = 3, c2 = 1 with a game kind gives "3 games to 1.  " plus a new
        ' line "Name1 Leading.  ".
        Select Case c1
            Case Is > c2
                ' A kind containing "Match" reports sets and never adds the leading line.
                If kind.Contains("Match") Then
                    If c1 = 1 Then
                        Message2 = c1 & " set to " & c2 & ".  "
                    Else
                        Message2 = c1 & " sets to " & c2 & ".  "
                    End If
                    Message3 = ""
                Else
                    ' A 1-0 game lead gets no leading line; from two games up the leader is named.
                    If c1 = 1 Then
                        Message2 = c1 & " game to " & c2 & ".  "
                        Message3 = ""
                    Else
                        Message2 = c1 & " games to " & c2 & ".  "
                        Message3 = Chr(13) & Chr(10) & Name1 & " Leading.  "
                    End If
                End If
            Case Is < c2
                If kind.Contains("Match") Then
                    If c2 = 1 Then
                        Message2 = c2 & " set to " & c1 & ".  "
                    Else
                        Message2 = c2 & " sets to " & c1 & ".  "
                    End If
                    Message3 = ""
                Else
                    If c2 = 1 Then
                        Message2 = c2 & " game to " & c1 & ".  "
                        Message3 = ""
                    Else
                        Message2 = c2 & " games to " & c1 & ".  "
                        Message3 = Chr(13) & Chr(10) & Name2 & " Leading.  "
                    End If
                End If
            ' Level counts use "game all" or "games all" whatever the kind, for example "2 games
            ' all.  ".
            Case c2
                If c1 = 1 Then
                    Message2 = c1 & " game all.  "
                Else
                    Message2 = c1 & " games all.  "
                End If
                Message3 = ""
        End Select

        ' The kind picks the wording: "Game and Set" gives "Game count" without the leading line,
        ' "Game set and Match" gives "Set count", and anything else adds the leading line when
        ' present. For example wonby 2, kind "Game", c1 1, c2 4 gives "Game won by Name2, Game
        ' count 4 games to 1.  " and a second line "Name2 Leading.  ".
        Select Case wonby
            Case 1
                If kind.Contains("Game and Set") Then
                    Message1 = kind & " won by " & Name1 & ", Game count " & Message2
                ElseIf kind.Contains("Game set and Match") Then
                    Message1 = kind & " won by " & Name1 & ", Set count " & Message2
                Else
                    Message1 = kind & " won by " & Name1 & ", Game count " & Message2 & Message3
                End If
            Case 2
                If kind.Contains("Game and Set") Then
                    Message1 = kind & " won by " & Name2 & ", Game count " & Message2
                ElseIf kind.Contains("Game set and Match") Then
                    Message1 = kind & " won by " & Name2 & ", Set count " & Message2
                Else
                    Message1 = kind & " won by " & Name2 & ", Game count " & Message2 & Message3
                End If
        End Select

        Make_Status = Message1

    End Function
    ''' <summary>
    ''' Records the present set score in the CombinationForm results grid. Nothing is written when
    ''' SetCount1 is blank, or when Points1 has a Window background and goNextCheck(False, False)
    ''' returns False.
    ''' </summary>
    Private Sub SetPointNowGame()

        Dim Setready As Boolean
        Dim sts1, sts2 As String

        sts1 = SetCount1.Text
        sts2 = SetCount2.Text

        ' The result decides both whether to write at all and which pair of values is copied.
        Setready = CombinationForm.goNextCheck(False, False)

        If SetCount1.Text <> "" Then
            If Points1.BackColor <> SystemColors.Window Or Setready Then
                If Setready = False Then
                    ' When not ready and the two set counts add to exactly 1, Previous1_1 and
                    ' Previous2_1 are copied instead of the set counts; SetCount2 must hold a
                    ' number here or CInt throws.
                    If (CInt(SetCount1.Text) + CInt(SetCount2.Text)) = 1 Then
                        sts1 = Me.Previous1_1.Text
                        sts2 = Me.Previous2_1.Text
                    End If
                End If
                ' League mode checks cmbH01 to cmbH09 in order and fills M2 to M10. Only the first
                ' highlighted box is used; if its slot already has text, nothing is written and
                ' later rows are not tried.
                If CombinationForm.chkLeague.Checked = True Then

                    If CombinationForm.cmbH01.BackColor <> SystemColors.Window Then
                        If CombinationForm.M2_A.Text.Length = 0 Then
                            CombinationForm.M2_A.Text = sts1
                            CombinationForm.M2_B.Text = sts2
                        End If
                    ElseIf CombinationForm.cmbH02.BackColor <> SystemColors.Window Then
                        If CombinationForm.M3_A.Text.Length = 0 Then
                            CombinationForm.M3_A.Text = sts1
                            CombinationForm.M3_B.Text = sts2
                        End If
                    ElseIf CombinationForm.cmbH03.BackColor <> SystemColors.Window Then
                        If CombinationForm.M4_A.Text.Length = 0 Then
                            CombinationForm.M4_A.Text = sts1
                            CombinationForm.M4_B.Text = sts2
                        End If
                    ElseIf CombinationForm.cmbH04.BackColor <> SystemColors.Window Then
                        If CombinationForm.M5_A.Text.Length = 0 Then
                            CombinationForm.M5_A.Text = sts1
                            CombinationForm.M5_B.Text = sts2
                        End If
                    ElseIf CombinationForm.cmbH05.BackColor <> SystemColors.Window Then
                        If CombinationForm.M6_A.Text.Length = 0 Then
                            CombinationForm.M6_A.Text = sts1
                            CombinationForm.M6_B.Text = sts2
                        End If
                    ElseIf CombinationForm.cmbH06.BackColor <> SystemColors.Window Then
                        If CombinationForm.M7_A.Text.Length = 0 Then
                            CombinationForm.M7_A.Text = sts1
                            CombinationForm.M7_B.Text = sts2
                        End If
                    ElseIf CombinationForm.cmbH07.BackColor <> SystemColors.Window Then
                        If CombinationForm.M8_A.Text.Length = 0 Then
                            CombinationForm.M8_A.Text = sts1
                            CombinationForm.M8_B.Text = sts2
                        End If
                    ElseIf CombinationForm.cmbH08.BackColor <> SystemColors.Window Then
                        If CombinationForm.M9_A.Text.Length = 0 Then
                            CombinationForm.M9_A.Text = sts1
                            CombinationForm.M9_B.Text = sts2
                        End If
                    ElseIf CombinationForm.cmbH09.BackColor <> SystemColors.Window Then
                        If CombinationForm.M10_A.Text.Length = 0 Then
                            CombinationForm.M10_A.Text = sts1
                            CombinationForm.M10_B.Text = sts2
                        End If
                    End If
                Else
                    ' Otherwise the odd pairs Pair01, Pair03 through Pair19 map to M1 to M10 under
                    ' the same rule: first highlighted row only, and existing text is never
                    ' overwritten.
                    If CombinationForm.Pair01.BackColor <> SystemColors.Window Then
                        If CombinationForm.M1_A.Text.Length = 0 Then
                            CombinationForm.M1_A.Text = sts1
                            CombinationForm.M1_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair03.BackColor <> SystemColors.Window Then
                        If CombinationForm.M2_A.Text.Length = 0 Then
                            CombinationForm.M2_A.Text = sts1
                            CombinationForm.M2_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair05.BackColor <> SystemColors.Window Then
                        If CombinationForm.M3_A.Text.Length = 0 Then
                            CombinationForm.M3_A.Text = sts1
                            CombinationForm.M3_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair07.BackColor <> SystemColors.Window Then
                        If CombinationForm.M4_A.Text.Length = 0 Then
                            CombinationForm.M4_A.Text = sts1
                            CombinationForm.M4_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair09.BackColor <> SystemColors.Window Then
                        If CombinationForm.M5_A.Text.Length = 0 Then
                            CombinationForm.M5_A.Text = sts1
                            CombinationForm.M5_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair11.BackColor <> SystemColors.Window Then
                        If CombinationForm.M6_A.Text.Length = 0 Then
                            CombinationForm.M6_A.Text = sts1
                            CombinationForm.M6_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair13.BackColor <> SystemColors.Window Then
                        If CombinationForm.M7_A.Text.Length = 0 Then
                            CombinationForm.M7_A.Text = sts1
                            CombinationForm.M7_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair15.BackColor <> SystemColors.Window Then
                        If CombinationForm.M8_A.Text.Length = 0 Then
                            CombinationForm.M8_A.Text = sts1
                            CombinationForm.M8_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair17.BackColor <> SystemColors.Window Then
                        If CombinationForm.M9_A.Text.Length = 0 Then
                            CombinationForm.M9_A.Text = sts1
                            CombinationForm.M9_B.Text = sts2
                        End If
                    ElseIf CombinationForm.Pair19.BackColor <> SystemColors.Window Then
                        If CombinationForm.M10_A.Text.Length = 0 Then
                            CombinationForm.M10_A.Text = sts1
                            CombinationForm.M10_B.Text = sts2
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Class
