' Runs the match-combination form's three modes: doubles, fixed singles and team league. It also
' drives the NEXT button, which moves the scoring screen on to the next pairing. btnNext_Click
' checks progress through goNextCheck, picks the set score to record and passes it to NextLeague,
' NextSingles or NextDoubles according to the two check boxes. NextDoubles writes that score into
' the finished match, sends the next pair's names to frmMain and moves the highlight. The
' CheckedChanged handlers and DIS_Enable_LeagueControl switch which controls are enabled and
' visible, and cmbHgroup_SelectedIndexChanged fills the nine home player lists from a roster file.
' NextDoubles raises the shared NoSkipMatch flag, and btnNext_Click lowers it when it brings
' frmMain forward.
Imports System.IO

Partial Public Class frmCombination
    ''' <summary>
    ''' The current match is the first pair label whose BackColor is not SystemColors.Window,
    ''' checked in order Pair01, Pair03 and so on to Pair19, and each branch handles one of the ten
    ''' matches. Branch n clears that highlight and writes c1/c2 into Mn_A/Mn_B only if Mn_A is
    ''' empty, so an entered score is kept. If match n+1 has no score yet, its players are sent to
    ''' frmMain, and then SetMatchColor highlights pair n+1. If no pair is highlighted, nothing
    ''' changes.
    ''' </summary>
    Private Sub NextDoubles(ByVal c1 As String, ByVal c2 As String)

        ' Holds the two side texts of the next match after their first bracketed part has been cut
        ' out.
        Dim MemberName() As String = New String() {"", ""}

        If (Pair01.BackColor <> SystemColors.Window) Then
            Pair01.BackColor = SystemColors.Window
            Pair02.BackColor = SystemColors.Window
            If M1_A.Text.Length = 0 Then
                M1_A.Text = c1
                M1_B.Text = c2
            End If
            If (M2_A.Text.Length = 0) Then
                ' Remove(start, count) is given the index of ")" plus 2 as its count. Trace for
                ' "(1) Taro (3) Hanako": "(" is at 0 and ")" at 2, so count 4 removes "(1) " and
                ' leaves "Taro (3) Hanako". A text with no "(" makes IndexOf return -1, and Remove
                ' then throws ArgumentOutOfRangeException.
                MemberName(0) = Pair03.Text.Remove(Pair03.Text.IndexOf("("), Pair03.Text.IndexOf(")") + 2)
                MemberName(1) = Pair04.Text.Remove(Pair04.Text.IndexOf("("), Pair04.Text.IndexOf(")") + 2)
                ' Here the count is measured from "(", so the second bracket is cut wherever it
                ' sits. Continuing the trace, "(" is at 5 and ")" at 7, so count 7+2-5 = 4 removes
                ' "(3) " and PLAYER1 gets "Taro Hanako".
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                ' Set only when names were sent to frmMain; btnNext_Click reads it before bringing
                ' frmMain forward.
                NoSkipMatch = True
            End If
            ' The highlight moves even when match 2 already has a score, so the next NEXT press
            ' starts from this pair.
            SetMatchColor(Pair03, Pair04)
        ElseIf (Pair03.BackColor <> SystemColors.Window) Then
            Pair03.BackColor = SystemColors.Window
            Pair04.BackColor = SystemColors.Window
            If M2_A.Text.Length = 0 Then
                M2_A.Text = c1
                M2_B.Text = c2
            End If
            If (M3_A.Text.Length = 0) Then
                MemberName(0) = Pair05.Text.Remove(Pair05.Text.IndexOf("("), Pair05.Text.IndexOf(")") + 2)
                MemberName(1) = Pair06.Text.Remove(Pair06.Text.IndexOf("("), Pair06.Text.IndexOf(")") + 2)
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair05, Pair06)
        ElseIf (Pair05.BackColor <> SystemColors.Window) Then
            Pair05.BackColor = SystemColors.Window
            Pair06.BackColor = SystemColors.Window
            If M3_A.Text.Length = 0 Then
                M3_A.Text = c1
                M3_B.Text = c2
            End If
            ' This test runs before match 4's names are sent. When frmMain.LicenseKey equals 0,
            ' NEXT is disabled, pair 7/8 is still highlighted and a warning is shown. The method
            ' then returns, so frmMain gets no names and NoSkipMatch is left as it was.
            If (frmMain.LicenseKey = 0) Then
                btnNext.Enabled = False
                Label3.Enabled = False
                SetMatchColor(Pair07, Pair08)
                MessageBox.Show("　ライセンスキーを取得するまでは、この後の「NEXT」ボタン" & vbNewLine & _
                                "　の機能は利用できません。" & vbNewLine & vbNewLine & _
                                "　これまでの様にスコアリング画面とこの画面とを連携させて" & vbNewLine & _
                                "　使用する事ができませんので、結果は手入力のみになります。", "注　意", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If (M4_A.Text.Length = 0) Then
                MemberName(0) = Pair07.Text.Remove(Pair07.Text.IndexOf("("), Pair07.Text.IndexOf(")") + 2)
                MemberName(1) = Pair08.Text.Remove(Pair08.Text.IndexOf("("), Pair08.Text.IndexOf(")") + 2)
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair07, Pair08)
        ElseIf (Pair07.BackColor <> SystemColors.Window) Then
            Pair07.BackColor = SystemColors.Window
            Pair08.BackColor = SystemColors.Window
            If M4_A.Text.Length = 0 Then
                M4_A.Text = c1
                M4_B.Text = c2
            End If
            If (M5_A.Text.Length = 0) Then
                MemberName(0) = Pair09.Text.Remove(Pair09.Text.IndexOf("("), Pair09.Text.IndexOf(")") + 2)
                MemberName(1) = Pair10.Text.Remove(Pair10.Text.IndexOf("("), Pair10.Text.IndexOf(")") + 2)
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair09, Pair10)
        ElseIf (Pair09.BackColor <> SystemColors.Window) Then
            Pair09.BackColor = SystemColors.Window
            Pair10.BackColor = SystemColors.Window
            If M5_A.Text.Length = 0 Then
                M5_A.Text = c1
                M5_B.Text = c2
            End If
            If (M6_A.Text.Length = 0) Then
                MemberName(0) = Pair11.Text.Remove(Pair11.Text.IndexOf("("), Pair11.Text.IndexOf(")") + 2)
                MemberName(1) = Pair12.Text.Remove(Pair12.Text.IndexOf("("), Pair12.Text.IndexOf(")") + 2)
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair11, Pair12)
        ElseIf (Pair11.BackColor <> SystemColors.Window) Then
            Pair11.BackColor = SystemColors.Window
            Pair12.BackColor = SystemColors.Window
            If M6_A.Text.Length = 0 Then
                M6_A.Text = c1
                M6_B.Text = c2
            End If
            If (M7_A.Text.Length = 0) Then
                MemberName(0) = Pair13.Text.Remove(Pair13.Text.IndexOf("("), Pair13.Text.IndexOf(")") + 2)
                MemberName(1) = Pair14.Text.Remove(Pair14.Text.IndexOf("("), Pair14.Text.IndexOf(")") + 2)
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair13, Pair14)
        ElseIf (Pair13.BackColor <> SystemColors.Window) Then
            Pair13.BackColor = SystemColors.Window
            Pair14.BackColor = SystemColors.Window
            If M7_A.Text.Length = 0 Then
                M7_A.Text = c1
                M7_B.Text = c2
            End If
            If (M8_A.Text.Length = 0) Then
                MemberName(0) = Pair15.Text.Remove(Pair15.Text.IndexOf("("), Pair15.Text.IndexOf(")") + 2)
                MemberName(1) = Pair16.Text.Remove(Pair16.Text.IndexOf("("), Pair16.Text.IndexOf(")") + 2)
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair15, Pair16)
        ElseIf (Pair15.BackColor <> SystemColors.Window) Then
            Pair15.BackColor = SystemColors.Window
            Pair16.BackColor = SystemColors.Window
            If M8_A.Text.Length = 0 Then
                M8_A.Text = c1
                M8_B.Text = c2
            End If
            If (M9_A.Text.Length = 0) Then
                MemberName(0) = Pair17.Text.Remove(Pair17.Text.IndexOf("("), Pair17.Text.IndexOf(")") + 2)
                MemberName(1) = Pair18.Text.Remove(Pair18.Text.IndexOf("("), Pair18.Text.IndexOf(")") + 2)
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair17, Pair18)
        ElseIf (Pair17.BackColor <> SystemColors.Window) Then
            Pair17.BackColor = SystemColors.Window
            Pair18.BackColor = SystemColors.Window
            If M9_A.Text.Length = 0 Then
                M9_A.Text = c1
                M9_B.Text = c2
            End If
            If (M10_A.Text.Length = 0) Then
                MemberName(0) = Pair19.Text.Remove(Pair19.Text.IndexOf("("), Pair19.Text.IndexOf(")") + 2)
                MemberName(1) = Pair20.Text.Remove(Pair20.Text.IndexOf("("), Pair20.Text.IndexOf(")") + 2)
                frmMain.PLAYER1.Text = MemberName(0).Remove(MemberName(0).IndexOf("("), MemberName(0).IndexOf(")") + 2 - MemberName(0).IndexOf("("))
                frmMain.PLAYER2.Text = MemberName(1).Remove(MemberName(1).IndexOf("("), MemberName(1).IndexOf(")") + 2 - MemberName(1).IndexOf("("))
                SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair19, Pair20)
        ElseIf (Pair19.BackColor <> SystemColors.Window) Then
            Pair19.BackColor = SystemColors.Window
            Pair20.BackColor = SystemColors.Window
            If M10_A.Text.Length = 0 Then
                M10_A.Text = c1
                M10_B.Text = c2
            End If
            ' Match 10 is the last row, so there is no next pair to highlight or send; NEXT and
            ' its label are disabled instead.
            btnNext.Enabled = False
            Label3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The set counts are copied before goNextCheck(False, False) runs, so the values passed on are
    ''' the ones shown when NEXT was pressed.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim tempSetCount1 As String = frmMain.SetCount1.Text
        Dim tempSetCount2 As String = frmMain.SetCount2.Text
        Dim result As Boolean = goNextCheck(False, False)
        ' VB's Or and And do not short-circuit, so every operand is evaluated. Without a
        ' goNextCheck pass, the press still goes ahead when SetCount1 has text and Points1 is
        ' highlighted.
        If (result Or (frmMain.SetCount1.Text <> "" And frmMain.Points1.BackColor <> SystemColors.Window)) Then
            If Not result Then
                ' In that fallback, a set total of 1 (for example "1" and "0") swaps in
                ' Previous1_1 and Previous2_1 as the score. CInt throws InvalidCastException if
                ' SetCount2 is empty or either count is not numeric.
                If CInt(frmMain.SetCount1.Text) + CInt(frmMain.SetCount2.Text) = 1 Then
                    tempSetCount1 = frmMain.Previous1_1.Text
                    tempSetCount2 = frmMain.Previous2_1.Text
                End If
            End If
            ' League is tested first, so it wins over the Singles check box; Doubles is used when
            ' neither box is checked.
            If chkLeague.Checked Then
                NextLeague(tempSetCount1, tempSetCount2)
            ElseIf chkSingles.Checked Then
                NextSingles(tempSetCount1, tempSetCount2)
            Else
                NextDoubles(tempSetCount1, tempSetCount2)
            End If
            SetMainForm()
            ' frmMain is brought forward only outside SemiAuto and only when the Next call sent
            ' new names. Resetting the flag here means a later press that sends no names leaves
            ' focus on this form.
            If Not SemiAuto Then
                If NoSkipMatch = True Then
                    NoSkipMatch = False
                    Me.Refresh()
                    frmMain.PlayerMenuOpen = True
                    frmMain.Activate()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Switches the entry rules between fixed singles (3 to 10 players) and doubles (5 to 20
    ''' players) and works out again which entry slots can be used.
    ''' </summary>
    Private Sub chkSingles_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSingles.CheckedChanged
        Dim idx As Integer
        Dim ThisFlag As Boolean
        Dim NoFlag As Boolean = False

        ' MaxNumber counts selectable players: CmbNo01's item count, less one when Add_ComboBox(1)
        ' holds the placeholder item "参加者を選んで下さい。". Example: 13 items with the placeholder give
        ' 12, which singles then caps at 10.
        idx = Add_ComboBox(1).FindStringExact("参加者を選んで下さい。")
        ThisFlag = False
        NoFlag = False
        If idx < 0 Then
            MaxNumber = CmbNo01.Items.Count
        Else
            MaxNumber = CmbNo01.Items.Count - 1
        End If
        If chkSingles.Checked = True Then
            ' The Replace only matches while the title contains "Doubles" (or "Singles(Fix)" in
            ' the else branch), which is why chkLeague_CheckedChanged builds titles containing
            ' those words.
            Me.Text = Me.Text.Replace("Doubles", "Singles(Fix)")
            Label1.Text = "エントリーは 3 名から 10 名まで。" & vbNewLine & "( エントリーの順番はじゃんけんやくじで決定して下さい )"
            Label2.Text = "試合の組合せはエントリーされた人数=組数にかかわらず 10 通り表示されます。" & vbNewLine & _
                          "(エントリーされた人数=組数によってはエントリー順により個々の試合数が異なる場合があります)"

            If MaxNumber > 10 Then MaxNumber = 10
            ' EnableComBoxNumber must be above 2, so at least 3, to enable MATCH in singles. That
            ' matches the lower bound given in Label1, and doubles likewise need at least 5.
            If EnableComBoxNumber() > 2 Then
                btnMatch.Enabled = True
            Else
                btnMatch.Enabled = False
            End If
        Else
            Me.Text = Me.Text.Replace("Singles(Fix)", "Doubles")
            Label1.Text = "エントリーは 5 名から 20 名まで。" & vbNewLine & "( エントリーの順番はじゃんけんやくじで決定して下さい )"
            Label2.Text = "試合の組合せはエントリーされた人数にかかわらず 10 通り表示されます。" & vbNewLine & _
                          "(エントリーされた人数によってはエントリー順により個人個人の試合数が異なる場合があります)"
            If MaxNumber > 20 Then MaxNumber = 20
            If EnableComBoxNumber() > 4 Then
                btnMatch.Enabled = True
            Else
                btnMatch.Enabled = False
            End If
        End If
        ' SET, NEXT and Label3 are switched off on every toggle, and reSetMatch is called only
        ' after the slots below have been updated.
        btnSet.Enabled = False
        btnNext.Enabled = False
        Label3.Enabled = False
        If Add_ComboBox(1).SelectedItem <> "参加者を選んで下さい。" Then
            For index As Integer = 2 To Add_ComboBox.Length - 1
                ' Slots 2 to MaxNumber are enabled in order. The first slot without a choice is
                ' enabled with its label off and sets ThisFlag, so every later slot is disabled.
                ' Example with MaxNumber 10 and slots 2–5 chosen: combos 2–6 are on, labels 2–5
                ' are on, and slots 7 and above are off.
                If index < MaxNumber + 1 AndAlso Not ThisFlag Then
                    Add_ComboBox(index).Enabled = True
                    If Add_ComboBox(index).SelectedIndex <> 0 AndAlso Add_ComboBox(index).Text.Length <> 0 Then
                        Add_Label(index).Enabled = True
                    Else
                        Add_Label(index).Enabled = False
                        ThisFlag = True
                    End If
                Else
                    Add_ComboBox(index).Enabled = False
                    Add_Label(index).Enabled = False
                End If
            Next
        End If
        reSetMatch()
    End Sub

    ''' <summary>
    ''' League mode hides the pair labels and the first score boxes. It shows group combos in row 1
    ''' and player combos cmbH01–09/cmbV01–09 in rows 2–10, so each row label drops by one number.
    ''' Unchecking reverses each change.
    ''' </summary>
    Private Sub DIS_Enable_LeagueControl()

        If chkLeague.Checked Then
            Label1.Enabled = False
            Label2.Enabled = False
            chkSingles.Enabled = False
            Label4.Enabled = False
            ' Every entry slot from index 1 up is turned off in league mode; index 0 is skipped
            ' here and in the restore loop.
            For index As Integer = 1 To Add_ComboBox.Length - 1
                If Add_ComboBox(index).Enabled Then
                    Add_ComboBox(index).Enabled = False
                End If
                If Add_Label(index).Enabled Then
                    Add_Label(index).Enabled = False
                End If
            Next
            Pair01.Visible = False
            M1_A.Visible = False
            cmbHgroup.Visible = True
            lblM1.Text = "VS"
            Pair02.Visible = False
            M1_B.Visible = False
            cmbVgroup.Visible = True

            Pair03.Visible = False
            cmbH01.Visible = True
            ' String.Replace changes every occurrence of the digit, so "Match 2" becomes "Match
            ' 1"; the opposite Replace("1", "2") in the else branch restores it.
            lblM2.Text = lblM2.Text.Replace("2", "1")
            Pair04.Visible = False
            cmbV01.Visible = True

            Pair05.Visible = False
            cmbH02.Visible = True
            lblM3.Text = lblM3.Text.Replace("3", "2")
            Pair06.Visible = False
            cmbV02.Visible = True

            Pair07.Visible = False
            cmbH03.Visible = True
            lblM4.Text = lblM4.Text.Replace("4", "3")
            Pair08.Visible = False
            cmbV03.Visible = True

            Pair09.Visible = False
            cmbH04.Visible = True
            lblM5.Text = lblM5.Text.Replace("5", "4")
            Pair10.Visible = False
            cmbV04.Visible = True

            Pair11.Visible = False
            cmbH05.Visible = True
            lblM6.Text = lblM6.Text.Replace("6", "5")
            Pair12.Visible = False
            cmbV05.Visible = True

            Pair13.Visible = False
            cmbH06.Visible = True
            lblM7.Text = lblM7.Text.Replace("7", "6")
            Pair14.Visible = False
            cmbV06.Visible = True

            Pair15.Visible = False
            cmbH07.Visible = True
            lblM8.Text = lblM8.Text.Replace("8", "7")
            Pair16.Visible = False
            cmbV07.Visible = True

            Pair17.Visible = False
            cmbH08.Visible = True
            lblM9.Text = lblM9.Text.Replace("9", "8")
            Pair18.Visible = False
            cmbV08.Visible = True

            Pair19.Visible = False
            cmbH09.Visible = True
            ' Row 10 is the only two-digit case: "10" becomes "9" here, and "9" becomes "10" again
            ' on restore.
            lblM10.Text = lblM10.Text.Replace("10", "9")
            Pair20.Visible = False
            cmbV09.Visible = True
        Else
            Label1.Enabled = True
            Label2.Enabled = True
            chkSingles.Enabled = True
            Label4.Enabled = True
            ' Slot 1 is always re-enabled, but its label comes on only once a player other than
            ' the placeholder is chosen.
            For index As Integer = 1 To Add_ComboBox.Length - 1
                If index = 1 Then
                    Add_ComboBox(index).Enabled = True
                    If Add_ComboBox(index).SelectedItem <> "参加者を選んで下さい。" Then
                        Add_Label(index).Enabled = True
                    End If
                Else
                    ' A slot is enabled only when the previous slot's label is on. The loop stops
                    ' at the first slot with no selection (SelectedIndex 0 or -1) after enabling
                    ' it, matching the one-blank-slot rule in chkSingles_CheckedChanged.
                    If Add_Label(index - 1).Enabled Then
                        Add_ComboBox(index).Enabled = True
                    End If
                    If Add_ComboBox(index).SelectedIndex <= 0 Then
                        Exit For
                    Else
                        Add_Label(index).Enabled = True
                    End If
                End If
            Next

            cmbHgroup.Visible = False
            Pair01.Visible = True
            M1_A.Visible = True
            ' lblM1 is set to a literal rather than through Replace because league mode overwrote
            ' it with "VS".
            lblM1.Text = "Match 1"
            cmbVgroup.Visible = False
            Pair02.Visible = True
            M1_B.Visible = True

            cmbH01.Visible = False
            Pair03.Visible = True
            lblM2.Text = lblM2.Text.Replace("1", "2")
            cmbV01.Visible = False
            Pair04.Visible = True

            cmbH02.Visible = False
            Pair05.Visible = True
            lblM3.Text = lblM3.Text.Replace("2", "3")
            cmbV02.Visible = False
            Pair06.Visible = True

            cmbH03.Visible = False
            Pair07.Visible = True
            lblM4.Text = lblM4.Text.Replace("3", "4")
            cmbV03.Visible = False
            Pair08.Visible = True

            cmbH04.Visible = False
            Pair09.Visible = True
            lblM5.Text = lblM5.Text.Replace("4", "5")
            cmbV04.Visible = False
            Pair10.Visible = True

            cmbH05.Visible = False
            Pair11.Visible = True
            lblM6.Text = lblM6.Text.Replace("5", "6")
            cmbV05.Visible = False
            Pair12.Visible = True

            cmbH06.Visible = False
            Pair13.Visible = True
            lblM7.Text = lblM7.Text.Replace("6", "7")
            cmbV06.Visible = False
            Pair14.Visible = True

            cmbH07.Visible = False
            Pair15.Visible = True
            lblM8.Text = lblM8.Text.Replace("7", "8")
            cmbV07.Visible = False
            Pair16.Visible = True

            cmbH08.Visible = False
            Pair17.Visible = True
            lblM9.Text = lblM9.Text.Replace("8", "9")
            cmbV08.Visible = False
            Pair18.Visible = True

            cmbH09.Visible = False
            Pair19.Visible = True
            lblM10.Text = lblM10.Text.Replace("9", "10")
            cmbV09.Visible = False
            Pair20.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' DIS_Enable_LeagueControl runs first so the layout already matches the new mode before the
    ''' counters, title, lists and buttons are set.
    ''' </summary>
    Private Sub chkLeague_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLeague.CheckedChanged
        Dim GrpFile As String = ".\Registfile\Group.txt"
        Dim ReadLine_MemberName As String
        Dim todaynow As DateTime
        Dim sortflag As Boolean = False

        todaynow = DateTime.Now

        DIS_Enable_LeagueControl()

        If chkLeague.Checked Then
            ' Both 2x2 league arrays and LeagueCount restart from zero each time league mode is
            ' turned on.
            Ldoubles(0, 0) = 0
            Ldoubles(0, 1) = 0
            Ldoubles(1, 0) = 0
            Ldoubles(1, 1) = 0
            Lsingles(0, 0) = 0
            Lsingles(0, 1) = 0
            Lsingles(1, 0) = 0
            Lsingles(1, 1) = 0
            LeagueCount = 0
            ' The title is rebuilt from scratch, so the "Doubles"/"Singles(Fix)" Replace in
            ' chkSingles_CheckedChanged finds its text. CStr of a Date at midnight yields the date
            ' alone, in the current culture's format.
            Me.Text = CStr(todaynow.Date) & " Teams Match"
            ' Group.txt is read only while cmbHgroup is empty, so later toggles reuse the lists
            ' already loaded. The relative path resolves against the process's working directory.
            If (cmbHgroup.Items.Count = 0 AndAlso File.Exists(GrpFile)) Then
                ' Encoding.Default is the system's default code page, so the file is decoded with
                ' that encoding.
                Dim objFileStream As New StreamReader(GrpFile, System.Text.Encoding.Default)
                Do
                    ReadLine_MemberName = objFileStream.ReadLine
                    If ReadLine_MemberName Is Nothing Then Exit Do
                    ' A line reading exactly "Sort" is a flag rather than a group: it makes cmbH01
                    ' sort its items before they are copied to the group combos.
                    If ReadLine_MemberName = "Sort" Then
                        sortflag = True
                    Else
                        cmbH01.Items.Add(ReadLine_MemberName)
                    End If
                Loop
                objFileStream.Close()
                If sortflag Then cmbH01.Sorted = True
                For idx As Integer = 0 To cmbH01.Items.Count - 1
                    ' PadLeft(11) right-aligns each name in 11 characters and leaves longer names
                    ' unchanged. Trim in cmbHgroup_SelectedIndexChanged removes the padding again.
                    cmbHgroup.Items.Add(cmbH01.Items(idx).PadLeft(11))
                    cmbVgroup.Items.Add(cmbH01.Items(idx).PadLeft(11))
                Next
            End If
            ' FindStringExact returns 0 only when a padded HOME already heads the list; any other
            ' result, including -1, inserts HOME and VISITOR at the top.
            If cmbHgroup.FindStringExact("HOME".PadLeft(11)) = 0 Then
            Else
                cmbHgroup.Items.Insert(0, "HOME".PadLeft(11))
                cmbVgroup.Items.Insert(0, "VISITOR".PadLeft(11))
                cmbH01.Sorted = False
                ' Setting SelectedIndex raises SelectedIndexChanged when the index actually
                ' changes, which lets the HOME case load its roster into cmbH01–09 and replace the
                ' group names left in cmbH01.
                cmbHgroup.SelectedIndex = 0
                cmbVgroup.SelectedIndex = 0
            End If

            ' goNextCheck is called with (True, True) in both branches, and its result is ignored
            ' here.
            goNextCheck(True, True)

            btnMatch.Enabled = True
            NumericUpDown4.Visible = True
            ToolTip2.SetToolTip(btnMatch, "自動にて組合せ作業を行います。" & vbNewLine & _
                                "ダブルス３試合シングルス６試合の固定です。" & vbNewLine & _
                                "それ以外の組合せは「SEMI AUTO」にて行って下さい。")
            btnSet.Text = "SEMI AUTO"
            btnSet.Enabled = True
            ToolTip2.SetToolTip(btnSet, "半手動にて組合せ作業を行います。" & vbNewLine & _
                                "下の「NumericUpDown」コントロールで試合数を選択して下さい。" & vbNewLine & _
                                "また、ダブルスの試合を行う場所は予めプレイヤー名記入欄にて" & vbNewLine & _
                                "「Doubles」を選択しておいて下さい。")
        Else

            ' Leaving league mode removes "○" from frmMain.ComboBox1 and inserts "☓" at its head
            ' whenever that list has items. Remove does nothing if "○" is absent, but Insert still
            ' adds "☓".
            If frmMain.ComboBox1.Items.Count <> 0 Then
                frmMain.ComboBox1.Items.Remove("○")
                frmMain.ComboBox1.Items.Insert(0, "☓")
            End If
            If chkSingles.Checked Then
                Me.Text = CStr(todaynow.Date) & " Singles(Fix) Match"
                If EnableComBoxNumber() > 2 Then
                    btnMatch.Enabled = True
                Else
                    btnMatch.Enabled = False
                End If
            Else
                ' The rebuilt title contains "Doubles" or "Singles(Fix)", so
                ' chkSingles_CheckedChanged's Replace can switch it later.
                Me.Text = CStr(todaynow.Date) & " Doubles Match"
                If EnableComBoxNumber() > 4 Then
                    btnMatch.Enabled = True
                Else
                    btnMatch.Enabled = False
                End If
            End If

            goNextCheck(True, True)

            ToolTip2.SetToolTip(btnMatch, "")
            btnSet.Text = "SET"
            btnSet.Enabled = False
            ToolTip2.SetToolTip(btnSet, "")
            NumericUpDown4.Visible = False
        End If
        btnNext.Enabled = False
        Label3.Enabled = False
    End Sub

    ''' <summary>
    ''' Picks a roster file from the trimmed home group name. HOME reads Home_Visit.txt; any other
    ''' group reads Registfile\&lt;group&gt;.txt and falls back to Home_Visit.txt when that file
    ''' does not exist. Empty text opens no file.
    ''' </summary>
    Private Sub cmbHgroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHgroup.SelectedIndexChanged
        Dim ReadLine_MemberName As String
        Dim UserData() As String = New String() {".\Registfile\Home_Visit.txt", _
                                                 ".\Registfile\"}
        Dim objFileStream As StreamReader = Nothing

        If cmbHgroup.Text.Length <> 0 Then
            Select Case Trim(cmbHgroup.Text)
                Case "HOME"
                    If File.Exists(UserData(0)) Then
                        objFileStream = New StreamReader(UserData(0), System.Text.Encoding.Default)
                    End If
                Case Else
                    ' One group cannot be both home and visitor: choosing the visitor's group here
                    ' resets cmbVgroup to its first item.
                    If Trim(cmbHgroup.Text) = Trim(cmbVgroup.Text) Then
                        cmbVgroup.SelectedIndex = 0
                    End If
                    If File.Exists(UserData(1) & Trim(cmbHgroup.Text) & ".txt") Then
                        objFileStream = New StreamReader(UserData(1) & Trim(cmbHgroup.Text) & ".txt", System.Text.Encoding.Default)
                    ElseIf File.Exists(UserData(0)) Then
                        objFileStream = New StreamReader(UserData(0), System.Text.Encoding.Default)
                    End If
            End Select
        End If
        ' The lists are replaced only when a file was opened; otherwise the nine home combos keep
        ' their items. Each line is added to all nine, so after a load they hold the same roster
        ' in the same order.
        If objFileStream IsNot Nothing Then
            cmbH01.Items.Clear()
            cmbH02.Items.Clear()
            cmbH03.Items.Clear()
            cmbH04.Items.Clear()
            cmbH05.Items.Clear()
            cmbH06.Items.Clear()
            cmbH07.Items.Clear()
            cmbH08.Items.Clear()
            cmbH09.Items.Clear()
            Do
                ReadLine_MemberName = objFileStream.ReadLine
                If ReadLine_MemberName Is Nothing Then Exit Do
                cmbH01.Items.Add(ReadLine_MemberName)
                cmbH02.Items.Add(ReadLine_MemberName)
                cmbH03.Items.Add(ReadLine_MemberName)
                cmbH04.Items.Add(ReadLine_MemberName)
                cmbH05.Items.Add(ReadLine_MemberName)
                cmbH06.Items.Add(ReadLine_MemberName)
                cmbH07.Items.Add(ReadLine_MemberName)
                cmbH08.Items.Add(ReadLine_MemberName)
                cmbH09.Items.Add(ReadLine_MemberName)
            Loop
            objFileStream.Close()
        End If
        ' Whether or not a file was read, MATCH, SET and the match count picker are enabled, and
        ' NEXT is disabled until new matches are set.
        btnMatch.Enabled = True
        btnSet.Enabled = True
        NumericUpDown4.Visible = True
        btnNext.Enabled = False
        Label3.Enabled = False
    End Sub

End Class
