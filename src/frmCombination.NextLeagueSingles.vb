' Advances a match sheet on frmCombination by one match each time a result is confirmed. It
' handles a league table of up to nine rows and a singles list of ten pairings. The current match
' is marked only by its row controls having a BackColor other than SystemColors.Window. Each
' method finds the first such row, restores its color, stores the passed scores c1 and c2 in that
' match's M_A/M_B fields if they are empty, then highlights the following row via SetMatchColor so
' the next call picks it up. When the next match has no result yet, its player names are copied to
' frmMain.PLAYER1/PLAYER2, SetMainForm is called and NoSkipMatch is set; the league path also
' counts started rows in LeagueCount against NumericUpDown4 and, when the run ends, clears the
' Ldoubles and Lsingles tallies and disables btnNext.
Partial Public Class frmCombination
    ''' <summary>
    ''' Called with the two scores of the match just finished; c1 goes to the _A field and c2 to the
    ''' _B field. The ElseIf chain handles exactly one row per call, the earliest highlighted one,
    ''' so if no row is highlighted nothing changes. Rows 1 and 2 always advance; from row 3 on, the
    ''' next row is only started while LeagueCount is below NumericUpDown4.Value, and row 9 never
    ''' advances because no row follows it.
    ''' </summary>
    Private Sub NextLeague(ByVal c1 As String, ByVal c2 As String)

        ' Row 1 is current. Restoring both combos to SystemColors.Window clears the marker, so the
        ' chain will not match this row again on the next call.
        If cmbH01.BackColor <> SystemColors.Window Then
            cmbH01.BackColor = SystemColors.Window
            cmbV01.BackColor = SystemColors.Window
            ' League row n keeps its result in M(n+1), so row 1 writes M2. A result already
            ' present is kept, because the scores are written only into an empty field; repeating
            ' NEXT over a filled row does not overwrite it.
            If M2_A.Text.Length = 0 Then
                M2_A.Text = c1
                M2_B.Text = c2
            End If
            ' In semi-automatic mode Left_NextLeague and Right_NextLeague both receive the row 2
            ' pair of combos before that row is highlighted.
            If SemiAuto = True Then
                Left_NextLeague(cmbH02, cmbV02)
                Right_NextLeague(cmbH02, cmbV02)
            End If
            ' Row 2's result lives in M3, and only while it is empty are row 2's names pushed to
            ' the scoring form. The names are assigned before SetMainForm runs, and NoSkipMatch is
            ' set only on this path, so a row whose result already exists is highlighted without
            ' touching frmMain.
            If M3_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = cmbH02.Text
                frmMain.PLAYER2.Text = cmbV02.Text
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            ' Highlighting row 2 is what makes the cmbH02 branch match on the next call.
            SetMatchColor(cmbH02, cmbV02)
            ' Counts rows started after the first. It is not compared with the limit here, so rows
            ' 2 and 3 are always reached whatever NumericUpDown4 holds.
            LeagueCount = LeagueCount + 1
        ElseIf cmbH02.BackColor <> SystemColors.Window Then
            cmbH02.BackColor = SystemColors.Window
            cmbV02.BackColor = SystemColors.Window
            If M3_A.Text.Length = 0 Then
                M3_A.Text = c1
                M3_B.Text = c2
            End If
            If SemiAuto = True Then
                Left_NextLeague(cmbH03, cmbV03)
                Right_NextLeague(cmbH03, cmbV03)
            End If
            If M4_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = cmbH03.Text
                frmMain.PLAYER2.Text = cmbV03.Text
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(cmbH03, cmbV03)
            LeagueCount = LeagueCount + 1
        ElseIf cmbH03.BackColor <> SystemColors.Window Then
            cmbH03.BackColor = SystemColors.Window
            cmbV03.BackColor = SystemColors.Window
            ' Row 3's result goes to M4.
            If M4_A.Text.Length = 0 Then
                M4_A.Text = c1
                M4_B.Text = c2
            End If
            ' Worked example: if LeagueCount was 0 when row 1 was highlighted, it is 2 here. With
            ' NumericUpDown4 at 3, 2 < 3 starts row 4 and LeagueCount becomes 3. When row 4
            ' finishes, 3 < 3 fails and the Else branch ends the league instead of starting row 5.
            If LeagueCount < NumericUpDown4.Value Then
                ' The block applies only when frmMain.LicenseKey is 0 and row 4 has both names
                ' filled. With either name empty, the code falls through and advances normally.
                If frmMain.LicenseKey = 0 _
                    AndAlso cmbH04.Text.Length <> 0 AndAlso cmbV04.Text.Length <> 0 _
                    Then     ' Block the "NEXT" Function until get the License Key 
                    ' Both controls are disabled before the dialog is shown.
                    btnNext.Enabled = False
                    Label3.Enabled = False
                    ' Row 4 is still highlighted as the current match. However, frmMain is not
                    ' updated and LeagueCount is not incremented, because of the Exit Sub below.
                    SetMatchColor(cmbH04, cmbV04)
                    MessageBox.Show("　ライセンスキーを取得するまでは、この後の「NEXT」ボタン" + vbCrLf _
                                  + "　の機能は利用できません。" + vbCrLf + vbCrLf _
                        + "　これまでの様にスコアリング画面とこの画面とを連携させて" + vbCrLf _
                        + "　使用する事ができませんので、結果は手入力のみになります。", _
                        "注　意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If SemiAuto = True Then
                    Left_NextLeague(cmbH04, cmbV04)
                    Right_NextLeague(cmbH04, cmbV04)
                End If
                If M5_A.Text.Length = 0 Then
                    frmMain.PLAYER1.Text = cmbH04.Text
                    frmMain.PLAYER2.Text = cmbV04.Text
                    Me.SetMainForm()
                    NoSkipMatch = True
                End If
                SetMatchColor(cmbH04, cmbV04)
                LeagueCount = LeagueCount + 1
            Else
                ' End of the league run. In semi-automatic mode ScoreSet_Clear is called with
                ' False and btnSet is enabled again; otherwise Label3 is disabled at the end of
                ' this branch.
                If SemiAuto = True Then
                    ScoreSet_Clear(False)
                    btnSet.Enabled = True
                End If
                ' All four cells of both 2x2 tallies are zeroed, so the next league starts from
                ' empty Ldoubles and Lsingles.
                Ldoubles(0, 0) = 0
                Ldoubles(0, 1) = 0
                Ldoubles(1, 0) = 0
                Ldoubles(1, 1) = 0
                Lsingles(0, 0) = 0
                Lsingles(0, 1) = 0
                Lsingles(1, 0) = 0
                Lsingles(1, 1) = 0
                btnNext.Enabled = False
                ' Empty strings clear the tooltips on btnMatch and btnSet.
                ToolTip2.SetToolTip(btnMatch, "")
                ToolTip2.SetToolTip(btnSet, "")
                ' Resetting to zero lets the next league run count again from the start; rows 1
                ' and 2 then advance without a check as before.
                LeagueCount = 0
                If SemiAuto = False Then Label3.Enabled = False
            End If
        ElseIf cmbH04.BackColor <> SystemColors.Window Then
            cmbH04.BackColor = SystemColors.Window
            cmbV04.BackColor = SystemColors.Window
            If M5_A.Text.Length = 0 Then
                M5_A.Text = c1
                M5_B.Text = c2
            End If
            ' Same limit as at row 3; in the example above, this is the row where 3 < 3 fails and
            ' the league ends.
            If LeagueCount < NumericUpDown4.Value Then
                If SemiAuto = True Then
                    Left_NextLeague(cmbH05, cmbV05)
                    Right_NextLeague(cmbH05, cmbV05)
                End If
                If M6_A.Text.Length = 0 Then
                    frmMain.PLAYER1.Text = cmbH05.Text
                    frmMain.PLAYER2.Text = cmbV05.Text
                    Me.SetMainForm()
                    NoSkipMatch = True
                End If
                SetMatchColor(cmbH05, cmbV05)
                LeagueCount = LeagueCount + 1
            Else
                If SemiAuto = True Then
                    ScoreSet_Clear(False)
                    btnSet.Enabled = True
                End If
                Ldoubles(0, 0) = 0
                Ldoubles(0, 1) = 0
                Ldoubles(1, 0) = 0
                Ldoubles(1, 1) = 0
                Lsingles(0, 0) = 0
                Lsingles(0, 1) = 0
                Lsingles(1, 0) = 0
                Lsingles(1, 1) = 0
                btnNext.Enabled = False
                ToolTip2.SetToolTip(btnMatch, "")
                ToolTip2.SetToolTip(btnSet, "")
                LeagueCount = 0
                If SemiAuto = False Then Label3.Enabled = False
            End If
        ElseIf cmbH05.BackColor <> SystemColors.Window Then
            cmbH05.BackColor = SystemColors.Window
            cmbV05.BackColor = SystemColors.Window
            If M6_A.Text.Length = 0 Then
                M6_A.Text = c1
                M6_B.Text = c2
            End If
            If LeagueCount < NumericUpDown4.Value Then
                If SemiAuto = True Then
                    Left_NextLeague(cmbH06, cmbV06)
                    Right_NextLeague(cmbH06, cmbV06)
                End If
                If M7_A.Text.Length = 0 Then
                    frmMain.PLAYER1.Text = cmbH06.Text
                    frmMain.PLAYER2.Text = cmbV06.Text
                    Me.SetMainForm()
                    NoSkipMatch = True
                End If
                SetMatchColor(cmbH06, cmbV06)
                LeagueCount = LeagueCount + 1
            Else
                If SemiAuto = True Then
                    ScoreSet_Clear(False)
                    btnSet.Enabled = True
                End If
                Ldoubles(0, 0) = 0
                Ldoubles(0, 1) = 0
                Ldoubles(1, 0) = 0
                Ldoubles(1, 1) = 0
                Lsingles(0, 0) = 0
                Lsingles(0, 1) = 0
                Lsingles(1, 0) = 0
                Lsingles(1, 1) = 0
                btnNext.Enabled = False
                ToolTip2.SetToolTip(btnMatch, "")
                ToolTip2.SetToolTip(btnSet, "")
                LeagueCount = 0
                If SemiAuto = False Then Label3.Enabled = False
            End If
        ElseIf cmbH06.BackColor <> SystemColors.Window Then
            cmbH06.BackColor = SystemColors.Window
            cmbV06.BackColor = SystemColors.Window
            If M7_A.Text.Length = 0 Then
                M7_A.Text = c1
                M7_B.Text = c2
            End If
            If LeagueCount < NumericUpDown4.Value Then
                If SemiAuto = True Then
                    Left_NextLeague(cmbH07, cmbV07)
                    Right_NextLeague(cmbH07, cmbV07)
                End If
                If M8_A.Text.Length = 0 Then
                    frmMain.PLAYER1.Text = cmbH07.Text
                    frmMain.PLAYER2.Text = cmbV07.Text
                    Me.SetMainForm()
                    NoSkipMatch = True
                End If
                SetMatchColor(cmbH07, cmbV07)
                LeagueCount = LeagueCount + 1
            Else
                If SemiAuto = True Then
                    ScoreSet_Clear(False)
                    btnSet.Enabled = True
                End If
                Ldoubles(0, 0) = 0
                Ldoubles(0, 1) = 0
                Ldoubles(1, 0) = 0
                Ldoubles(1, 1) = 0
                Lsingles(0, 0) = 0
                Lsingles(0, 1) = 0
                Lsingles(1, 0) = 0
                Lsingles(1, 1) = 0
                btnNext.Enabled = False
                ToolTip2.SetToolTip(btnMatch, "")
                ToolTip2.SetToolTip(btnSet, "")
                LeagueCount = 0
                If SemiAuto = False Then Label3.Enabled = False
            End If
        ElseIf cmbH07.BackColor <> SystemColors.Window Then
            cmbH07.BackColor = SystemColors.Window
            cmbV07.BackColor = SystemColors.Window
            If M8_A.Text.Length = 0 Then
                M8_A.Text = c1
                M8_B.Text = c2
            End If
            If LeagueCount < NumericUpDown4.Value Then
                If SemiAuto = True Then
                    Left_NextLeague(cmbH08, cmbV08)
                    Right_NextLeague(cmbH08, cmbV08)
                End If
                If M9_A.Text.Length = 0 Then
                    frmMain.PLAYER1.Text = cmbH08.Text
                    frmMain.PLAYER2.Text = cmbV08.Text
                    Me.SetMainForm()
                    NoSkipMatch = True
                End If
                SetMatchColor(cmbH08, cmbV08)
                LeagueCount = LeagueCount + 1
            Else
                If SemiAuto = True Then
                    ScoreSet_Clear(False)
                    btnSet.Enabled = True
                End If
                Ldoubles(0, 0) = 0
                Ldoubles(0, 1) = 0
                Ldoubles(1, 0) = 0
                Ldoubles(1, 1) = 0
                Lsingles(0, 0) = 0
                Lsingles(0, 1) = 0
                Lsingles(1, 0) = 0
                Lsingles(1, 1) = 0
                btnNext.Enabled = False
                ToolTip2.SetToolTip(btnMatch, "")
                ToolTip2.SetToolTip(btnSet, "")
                LeagueCount = 0
                If SemiAuto = False Then Label3.Enabled = False
            End If
        ElseIf cmbH08.BackColor <> SystemColors.Window Then
            cmbH08.BackColor = SystemColors.Window
            cmbV08.BackColor = SystemColors.Window
            If M9_A.Text.Length = 0 Then
                M9_A.Text = c1
                M9_B.Text = c2
            End If
            ' Row 8 is the last row that can start another, so the limit here decides whether row
            ' 9 is played.
            If LeagueCount < NumericUpDown4.Value Then
                If SemiAuto = True Then
                    Left_NextLeague(cmbH09, cmbV09)
                    Right_NextLeague(cmbH09, cmbV09)
                End If
                If M10_A.Text.Length = 0 Then
                    frmMain.PLAYER1.Text = cmbH09.Text
                    frmMain.PLAYER2.Text = cmbV09.Text
                    Me.SetMainForm()
                    NoSkipMatch = True
                End If
                SetMatchColor(cmbH09, cmbV09)
                LeagueCount = LeagueCount + 1
            Else
                If SemiAuto = True Then
                    ScoreSet_Clear(False)
                    btnSet.Enabled = True
                End If
                Ldoubles(0, 0) = 0
                Ldoubles(0, 1) = 0
                Ldoubles(1, 0) = 0
                Ldoubles(1, 1) = 0
                Lsingles(0, 0) = 0
                Lsingles(0, 1) = 0
                Lsingles(1, 0) = 0
                Lsingles(1, 1) = 0
                btnNext.Enabled = False
                ToolTip2.SetToolTip(btnMatch, "")
                ToolTip2.SetToolTip(btnSet, "")
                LeagueCount = 0
                If SemiAuto = False Then Label3.Enabled = False
            End If
        ElseIf cmbH09.BackColor <> SystemColors.Window Then
            ' Row 9 has no successor. After storing its result in M10, the league ends
            ' unconditionally, with the same cleanup as the limit branches.
            cmbH09.BackColor = SystemColors.Window
            cmbV09.BackColor = SystemColors.Window
            If M10_A.Text.Length = 0 Then
                M10_A.Text = c1
                M10_B.Text = c2
            End If
            If SemiAuto = True Then
                ScoreSet_Clear(False)
                btnSet.Enabled = True
            End If
            Ldoubles(0, 0) = 0
            Ldoubles(0, 1) = 0
            Ldoubles(1, 0) = 0
            Ldoubles(1, 1) = 0
            Lsingles(0, 0) = 0
            Lsingles(0, 1) = 0
            Lsingles(1, 0) = 0
            Lsingles(1, 1) = 0
            btnNext.Enabled = False
            ToolTip2.SetToolTip(btnMatch, "")
            ToolTip2.SetToolTip(btnSet, "")
            LeagueCount = 0
            If SemiAuto = False Then Label3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Singles version: match n uses the text boxes Pair(2n-1) and Pair(2n) and stores its result
    ''' in Mn, so Pair01/Pair02 writes M1 and Pair19/Pair20 writes M10. There is no LeagueCount
    ''' limit; the chain runs through ten matches, with one license check after the third.
    ''' </summary>
    Private Sub NextSingles(ByVal c1 As String, ByVal c2 As String)

        ' Match 1 is current; its marker is cleared before the result is stored so the next call
        ' moves on.
        If Pair01.BackColor <> SystemColors.Window Then
            Pair01.BackColor = SystemColors.Window
            Pair02.BackColor = SystemColors.Window
            If M1_A.Text.Length = 0 Then
                M1_A.Text = c1
                M1_B.Text = c2
            End If
            If M2_A.Text.Length = 0 Then
                ' Only at this first step, an empty Pair03 or Pair04 is filled from cmbHgroup or
                ' cmbVgroup before its name is read.
                If Pair03.Text.Length = 0 Then Pair03.Text = cmbHgroup.Text
                ' Remove takes a start index and a count, and the count here is the index of ')'
                ' plus 2, so the text must contain both brackets. Example: for "(3) ABC", '(' is
                ' at 0 and ')' at 2, so the 4 characters "(3) " are removed and frmMain receives
                ' "ABC".
                frmMain.PLAYER1.Text = _
                     Pair03.Text.Remove(Pair03.Text.IndexOf("("), Pair03.Text.IndexOf(")") + 2)
                If Pair04.Text.Length = 0 Then Pair04.Text = cmbVgroup.Text
                frmMain.PLAYER2.Text = _
                    Pair04.Text.Remove(Pair04.Text.IndexOf("("), Pair04.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair03, Pair04)
        ElseIf Pair03.BackColor <> SystemColors.Window Then
            Pair03.BackColor = SystemColors.Window
            Pair04.BackColor = SystemColors.Window
            If M2_A.Text.Length = 0 Then
                M2_A.Text = c1
                M2_B.Text = c2
            End If
            ' Match 3's names come from Pair05 and Pair06 and are sent only while M3 is empty.
            If M3_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = _
                    Pair05.Text.Remove(Pair05.Text.IndexOf("("), Pair05.Text.IndexOf(")") + 2)
                frmMain.PLAYER2.Text = _
                    Pair06.Text.Remove(Pair06.Text.IndexOf("("), Pair06.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair05, Pair06)
        ElseIf Pair05.BackColor <> SystemColors.Window Then
            Pair05.BackColor = SystemColors.Window
            Pair06.BackColor = SystemColors.Window
            If M3_A.Text.Length = 0 Then
                M3_A.Text = c1
                M3_B.Text = c2
            End If
            ' Unlike the league path, this check does not look at whether Pair07 or Pair08 holds a
            ' name; with LicenseKey 0 it always stops once match 3 is stored.
            If frmMain.LicenseKey = 0 Then  ' Block the "NEXT" Function until get the License Key 
                btnNext.Enabled = False
                Label3.Enabled = False
                ' Match 4 is highlighted before the dialog and Exit Sub, but its names are not
                ' sent to frmMain.
                SetMatchColor(Pair07, Pair08)
                MessageBox.Show("　ライセンスキーを取得するまでは、この後の「NEXT」ボタン" + vbCrLf _
                                  + "　の機能は利用できません。" + vbCrLf + vbCrLf _
                    + "　これまでの様にスコアリング画面とこの画面とを連携させて" + vbCrLf _
                    + "　使用する事ができませんので、結果は手入力のみになります。", _
                    "注　意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If M4_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = _
                    Pair07.Text.Remove(Pair07.Text.IndexOf("("), Pair07.Text.IndexOf(")") + 2)
                frmMain.PLAYER2.Text = _
                    Pair08.Text.Remove(Pair08.Text.IndexOf("("), Pair08.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair07, Pair08)
        ElseIf Pair07.BackColor <> SystemColors.Window Then
            Pair07.BackColor = SystemColors.Window
            Pair08.BackColor = SystemColors.Window
            If M4_A.Text.Length = 0 Then
                M4_A.Text = c1
                M4_B.Text = c2
            End If
            If M5_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = _
                    Pair09.Text.Remove(Pair09.Text.IndexOf("("), Pair09.Text.IndexOf(")") + 2)
                frmMain.PLAYER2.Text = _
                    Pair10.Text.Remove(Pair10.Text.IndexOf("("), Pair10.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair09, Pair10)
        ElseIf Pair09.BackColor <> SystemColors.Window Then
            Pair09.BackColor = SystemColors.Window
            Pair10.BackColor = SystemColors.Window
            If M5_A.Text.Length = 0 Then
                M5_A.Text = c1
                M5_B.Text = c2
            End If
            If M6_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = _
                    Pair11.Text.Remove(Pair11.Text.IndexOf("("), Pair11.Text.IndexOf(")") + 2)
                frmMain.PLAYER2.Text = _
                    Pair12.Text.Remove(Pair12.Text.IndexOf("("), Pair12.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair11, Pair12)
        ElseIf Pair11.BackColor <> SystemColors.Window Then
            Pair11.BackColor = SystemColors.Window
            Pair12.BackColor = SystemColors.Window
            If M6_A.Text.Length = 0 Then
                M6_A.Text = c1
                M6_B.Text = c2
            End If
            If M7_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = _
                    Pair13.Text.Remove(Pair13.Text.IndexOf("("), Pair13.Text.IndexOf(")") + 2)
                frmMain.PLAYER2.Text = _
                    Pair14.Text.Remove(Pair14.Text.IndexOf("("), Pair14.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair13, Pair14)
        ElseIf Pair13.BackColor <> SystemColors.Window Then
            Pair13.BackColor = SystemColors.Window
            Pair14.BackColor = SystemColors.Window
            If M7_A.Text.Length = 0 Then
                M7_A.Text = c1
                M7_B.Text = c2
            End If
            If M8_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = _
                    Pair15.Text.Remove(Pair15.Text.IndexOf("("), Pair15.Text.IndexOf(")") + 2)
                frmMain.PLAYER2.Text = _
                    Pair16.Text.Remove(Pair16.Text.IndexOf("("), Pair16.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair15, Pair16)
        ElseIf Pair15.BackColor <> SystemColors.Window Then
            Pair15.BackColor = SystemColors.Window
            Pair16.BackColor = SystemColors.Window
            If M8_A.Text.Length = 0 Then
                M8_A.Text = c1
                M8_B.Text = c2
            End If
            If M9_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = _
                    Pair17.Text.Remove(Pair17.Text.IndexOf("("), Pair17.Text.IndexOf(")") + 2)
                frmMain.PLAYER2.Text = _
                    Pair18.Text.Remove(Pair18.Text.IndexOf("("), Pair18.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair17, Pair18)
        ElseIf Pair17.BackColor <> SystemColors.Window Then
            Pair17.BackColor = SystemColors.Window
            Pair18.BackColor = SystemColors.Window
            If M9_A.Text.Length = 0 Then
                M9_A.Text = c1
                M9_B.Text = c2
            End If
            ' Match 10's names come from Pair19 and Pair20 and go to frmMain only while M10 is
            ' empty.
            If M10_A.Text.Length = 0 Then
                frmMain.PLAYER1.Text = _
                    Pair19.Text.Remove(Pair19.Text.IndexOf("("), Pair19.Text.IndexOf(")") + 2)
                frmMain.PLAYER2.Text = _
                    Pair20.Text.Remove(Pair20.Text.IndexOf("("), Pair20.Text.IndexOf(")") + 2)
                Me.SetMainForm()
                NoSkipMatch = True
            End If
            SetMatchColor(Pair19, Pair20)
        ElseIf Pair19.BackColor <> SystemColors.Window Then
            Pair19.BackColor = SystemColors.Window
            Pair20.BackColor = SystemColors.Window
            ' Final match: its result lands in M10.
            If M10_A.Text.Length = 0 Then
                M10_A.Text = c1
                M10_B.Text = c2
            End If
            ' The singles run ends by disabling only btnNext and Label3. The Ldoubles and Lsingles
            ' tallies and LeagueCount are left as they are.
            btnNext.Enabled = False
            Label3.Enabled = False
        End If

    End Sub

End Class
