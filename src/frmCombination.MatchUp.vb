' Handles the matching step of the combination form and prepares the scoreboard form. Pressing the
' match button fills the twenty match labels or nine combo-box rows from one of three sources
' chosen by the check boxes: group-name labels for league mode, the Smatch table for singles, or
' the Dmatch table for doubles. It then hands over to goNextCheck. SetMainForm resets frmMain's
' player fonts, score boxes and title before players are registered there. SetMatchColor
' highlights two controls and points preObject at the row object that belongs to them.
Option Explicit On

Partial Public Class frmCombination
    Private Sub btnMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMatch.Click

        ' index stays 0 in league mode, where no table lookup happens.
        Dim index As Integer = 0

        ' Button states are set before the branch, so the form moves to the SET step whichever
        ' mode runs: match off, SET on and relabelled, next off.
        btnMatch.Enabled = False

        btnSet.Text = "SET"
        btnSet.Enabled = True
        btnNext.Enabled = False
        Label3.Enabled = True

        ' League mode needs no table: rows 1 to 9 get the trimmed group names plus a fixed order
        ' of three doubles slots then six singles slots, so a home group text of "A " makes row 1
        ' read "A D3/D3".
        If chkLeague.Checked Then
            ' The count is pinned to 9 and the spinner hidden, matching the nine rows filled just
            ' below.
            NumericUpDown4.Value = 9
            NumericUpDown4.Visible = False

            cmbH01.Text = Trim(cmbHgroup.Text) & " D3/D3"
            cmbV01.Text = Trim(cmbVgroup.Text) & " D3/D3"
            cmbH02.Text = Trim(cmbHgroup.Text) & " D2/D2"
            cmbV02.Text = Trim(cmbVgroup.Text) & " D2/D2"
            cmbH03.Text = Trim(cmbHgroup.Text) & " D1/D1"
            cmbV03.Text = Trim(cmbVgroup.Text) & " D1/D1"
            cmbH04.Text = Trim(cmbHgroup.Text) & " S-6"
            cmbV04.Text = Trim(cmbVgroup.Text) & " S-6"
            cmbH05.Text = Trim(cmbHgroup.Text) & " S-5"
            cmbV05.Text = Trim(cmbVgroup.Text) & " S-5"
            cmbH06.Text = Trim(cmbHgroup.Text) & " S-4"
            cmbV06.Text = Trim(cmbVgroup.Text) & " S-4"
            cmbH07.Text = Trim(cmbHgroup.Text) & " S-3"
            cmbV07.Text = Trim(cmbVgroup.Text) & " S-3"
            cmbH08.Text = Trim(cmbHgroup.Text) & " S-2"
            cmbV08.Text = Trim(cmbVgroup.Text) & " S-2"
            cmbH09.Text = Trim(cmbHgroup.Text) & " S-1"
            cmbV09.Text = Trim(cmbVgroup.Text) & " S-1"
        ElseIf chkSingles.Checked Then
            '-3→1対戦,-5→2対戦
            index = EnableComBoxNumber() - 3

            ' The row is EnableComBoxNumber() minus 3, so a return of 3 selects Smatch row 0 and 4
            ' selects row 1. Each match k fills Pair(2k+1) from side 0 and Pair(2k+2) from side 1.
            ' Each label shows the stored number in parentheses followed by the text of the combo
            ' box Add_ComboBox returns for it, so a stored 7 gives "(7) " plus that box's text.
            Pair01.Text = "(" & Smatch(index, 0, 0).ToString & ") " & Add_ComboBox(Smatch(index, 0, 0)).Text
            Pair02.Text = "(" & Smatch(index, 0, 1).ToString & ") " & Add_ComboBox(Smatch(index, 0, 1)).Text
            Pair03.Text = "(" & Smatch(index, 1, 0).ToString & ") " & Add_ComboBox(Smatch(index, 1, 0)).Text
            Pair04.Text = "(" & Smatch(index, 1, 1).ToString & ") " & Add_ComboBox(Smatch(index, 1, 1)).Text
            Pair05.Text = "(" & Smatch(index, 2, 0).ToString & ") " & Add_ComboBox(Smatch(index, 2, 0)).Text
            Pair06.Text = "(" & Smatch(index, 2, 1).ToString & ") " & Add_ComboBox(Smatch(index, 2, 1)).Text
            Pair07.Text = "(" & Smatch(index, 3, 0).ToString & ") " & Add_ComboBox(Smatch(index, 3, 0)).Text
            Pair08.Text = "(" & Smatch(index, 3, 1).ToString & ") " & Add_ComboBox(Smatch(index, 3, 1)).Text
            Pair09.Text = "(" & Smatch(index, 4, 0).ToString & ") " & Add_ComboBox(Smatch(index, 4, 0)).Text
            Pair10.Text = "(" & Smatch(index, 4, 1).ToString & ") " & Add_ComboBox(Smatch(index, 4, 1)).Text
            Pair11.Text = "(" & Smatch(index, 5, 0).ToString & ") " & Add_ComboBox(Smatch(index, 5, 0)).Text
            Pair12.Text = "(" & Smatch(index, 5, 1).ToString & ") " & Add_ComboBox(Smatch(index, 5, 1)).Text
            Pair13.Text = "(" & Smatch(index, 6, 0).ToString & ") " & Add_ComboBox(Smatch(index, 6, 0)).Text
            Pair14.Text = "(" & Smatch(index, 6, 1).ToString & ") " & Add_ComboBox(Smatch(index, 6, 1)).Text
            Pair15.Text = "(" & Smatch(index, 7, 0).ToString & ") " & Add_ComboBox(Smatch(index, 7, 0)).Text
            Pair16.Text = "(" & Smatch(index, 7, 1).ToString & ") " & Add_ComboBox(Smatch(index, 7, 1)).Text
            Pair17.Text = "(" & Smatch(index, 8, 0).ToString & ") " & Add_ComboBox(Smatch(index, 8, 0)).Text
            Pair18.Text = "(" & Smatch(index, 8, 1).ToString & ") " & Add_ComboBox(Smatch(index, 8, 1)).Text
            Pair19.Text = "(" & Smatch(index, 9, 0).ToString & ") " & Add_ComboBox(Smatch(index, 9, 0)).Text
            ' The last match index read is 9, so each Smatch row needs at least ten matches of two
            ' sides, or these lookups throw.
            Pair20.Text = "(" & Smatch(index, 9, 1).ToString & ") " & Add_ComboBox(Smatch(index, 9, 1)).Text

        Else
            '-3→1対戦,-5→2対戦
            index = EnableComBoxNumber() - 5

            ' Doubles uses EnableComBoxNumber() minus 5, so a return of 5 selects Dmatch row 0.
            ' Each match k holds four numbers. Entries 0 and 1 go on two lines of Pair(2k+1), and
            ' entries 2 and 3 on Pair(2k+2), joined with vbCrLf so each label shows two entries.
            Pair01.Text = "(" & Dmatch(index, 0, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 0, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 0, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 0, 1)).Text
            Pair02.Text = "(" & Dmatch(index, 0, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 0, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 0, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 0, 3)).Text
            Pair03.Text = "(" & Dmatch(index, 1, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 1, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 1, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 1, 1)).Text
            Pair04.Text = "(" & Dmatch(index, 1, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 1, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 1, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 1, 3)).Text
            Pair05.Text = "(" & Dmatch(index, 2, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 2, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 2, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 2, 1)).Text
            Pair06.Text = "(" & Dmatch(index, 2, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 2, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 2, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 2, 3)).Text
            Pair07.Text = "(" & Dmatch(index, 3, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 3, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 3, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 3, 1)).Text
            Pair08.Text = "(" & Dmatch(index, 3, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 3, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 3, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 3, 3)).Text
            Pair09.Text = "(" & Dmatch(index, 4, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 4, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 4, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 4, 1)).Text
            Pair10.Text = "(" & Dmatch(index, 4, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 4, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 4, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 4, 3)).Text
            Pair11.Text = "(" & Dmatch(index, 5, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 5, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 5, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 5, 1)).Text
            Pair12.Text = "(" & Dmatch(index, 5, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 5, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 5, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 5, 3)).Text
            Pair13.Text = "(" & Dmatch(index, 6, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 6, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 6, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 6, 1)).Text
            Pair14.Text = "(" & Dmatch(index, 6, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 6, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 6, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 6, 3)).Text
            Pair15.Text = "(" & Dmatch(index, 7, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 7, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 7, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 7, 1)).Text
            Pair16.Text = "(" & Dmatch(index, 7, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 7, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 7, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 7, 3)).Text
            Pair17.Text = "(" & Dmatch(index, 8, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 8, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 8, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 8, 1)).Text
            Pair18.Text = "(" & Dmatch(index, 8, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 8, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 8, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 8, 3)).Text
            Pair19.Text = "(" & Dmatch(index, 9, 0).ToString & ") " & Add_ComboBox(Dmatch(index, 9, 0)).Text & vbCrLf & _
                          "(" & Dmatch(index, 9, 1).ToString & ") " & Add_ComboBox(Dmatch(index, 9, 1)).Text
            ' Match index 9 and entry 3 are read here, so each Dmatch row must hold ten matches of
            ' four entries.
            Pair20.Text = "(" & Dmatch(index, 9, 2).ToString & ") " & Add_ComboBox(Dmatch(index, 9, 2)).Text & vbCrLf & _
                          "(" & Dmatch(index, 9, 3).ToString & ") " & Add_ComboBox(Dmatch(index, 9, 3)).Text
        End If

        '過去対戦のチェック
        goNextCheck(True, False)
    End Sub

    'スコアボードの初期化設定
    Private Sub SetMainForm()

        ' Each player label is judged on its own by IsZenkaku. Full-width names get the 36-point
        ' font and others get 42-point Times New Roman, so the two sides can end up in different
        ' fonts.
        If frmEntry.IsZenkaku(frmMain.PLAYER1.Text) Then
            frmMain.PLAYER1.Font = New Font("HG明朝B", 36, FontStyle.Regular)
        Else
            frmMain.PLAYER1.Font = New Font("Times New Roman", 42, FontStyle.Regular)
        End If

        If frmEntry.IsZenkaku(frmMain.PLAYER2.Text) Then
            frmMain.PLAYER2.Font = New Font("HG明朝B", 36, FontStyle.Regular)
        Else
            frmMain.PLAYER2.Font = New Font("Times New Roman", 42, FontStyle.Regular)
        End If

        ' A Window background is the marker this method treats as a box in use. Only then are both
        ' sides' texts cleared and both backgrounds returned to Control. Only the player-1 box is
        ' tested, so the player-2 box is reset or left alone together with its partner.
        If frmMain.SetCount1.BackColor = SystemColors.Window Then
            frmMain.SetCount1.Text = ""
            frmMain.SetCount2.Text = ""

            frmMain.SetCount1.BackColor = SystemColors.Control
            frmMain.SetCount2.BackColor = SystemColors.Control
        End If

        If frmMain.GameCount1.BackColor = SystemColors.Window Then
            frmMain.GameCount1.Text = ""
            frmMain.GameCount2.Text = ""

            frmMain.GameCount1.BackColor = SystemColors.Control
            frmMain.GameCount2.BackColor = SystemColors.Control

            ' The game row also zeroes its paired T labels to "00" and hides them, so they
            ' reappear only when something shows them again.
            frmMain.T15.Text = "00"
            frmMain.T25.Text = "00"
            frmMain.T15.Visible = False
            frmMain.T25.Visible = False
        End If

        If frmMain.Previous1_1.BackColor = SystemColors.Window Then
            frmMain.Previous1_1.Text = ""
            frmMain.Previous2_1.Text = ""

            frmMain.Previous1_1.BackColor = SystemColors.Control
            frmMain.Previous2_1.BackColor = SystemColors.Control

            ' Each previous-set row n (1 to 4) resets its own T1n/T2n pair the same way. The
            ' T15/T25 pair belongs to the game row above.
            frmMain.T11.Text = "00"
            frmMain.T21.Text = "00"
            frmMain.T11.Visible = False
            frmMain.T21.Visible = False
        End If

        If frmMain.Previous1_2.BackColor = SystemColors.Window Then
            frmMain.Previous1_2.Text = ""
            frmMain.Previous2_2.Text = ""

            frmMain.Previous1_2.BackColor = SystemColors.Control
            frmMain.Previous2_2.BackColor = SystemColors.Control

            frmMain.T12.Text = "00"
            frmMain.T22.Text = "00"
            frmMain.T12.Visible = False
            frmMain.T22.Visible = False
        End If

        If frmMain.Previous1_3.BackColor = SystemColors.Window Then
            frmMain.Previous1_3.Text = ""
            frmMain.Previous2_3.Text = ""

            frmMain.Previous1_3.BackColor = SystemColors.Control
            frmMain.Previous2_3.BackColor = SystemColors.Control

            frmMain.T13.Text = "00"
            frmMain.T23.Text = "00"
            frmMain.T13.Visible = False
            frmMain.T23.Visible = False
        End If

        If frmMain.Previous1_4.BackColor = SystemColors.Window Then
            frmMain.Previous1_4.Text = ""
            frmMain.Previous2_4.Text = ""

            frmMain.Previous1_4.BackColor = SystemColors.Control
            frmMain.Previous2_4.BackColor = SystemColors.Control

            frmMain.T14.Text = "00"
            frmMain.T24.Text = "00"
            frmMain.T14.Visible = False
            frmMain.T24.Visible = False
        End If

        ' The points row has no T labels, so only texts and colors are reset.
        If frmMain.Points1.BackColor = SystemColors.Window Then
            frmMain.Points1.Text = ""
            frmMain.Points2.Text = ""

            frmMain.Points1.BackColor = SystemColors.Control
            frmMain.Points2.BackColor = SystemColors.Control
        End If


        ' League or singles mode gets the doubles title only when PLAYER1 contains a half-width or
        ' full-width slash. With neither box checked, the title is doubles regardless of names.
        ' For example, league mode with PLAYER1 "A/B" gives the doubles title, and "A" gives
        ' singles. PLAYER2 is never inspected.
        If chkLeague.Checked = True AndAlso (frmMain.PLAYER1.Text.Contains("/") Or frmMain.PLAYER1.Text.Contains("／")) Then
            frmMain.Text = "DOUBLES SCORE BOARD"
        ElseIf chkSingles.Checked = True AndAlso (frmMain.PLAYER1.Text.Contains("/") Or frmMain.PLAYER1.Text.Contains("／")) Then
            frmMain.Text = "DOUBLES SCORE BOARD"
        ElseIf chkSingles.Checked = False AndAlso chkLeague.Checked = False Then
            frmMain.Text = "DOUBLES SCORE BOARD"
        Else
            frmMain.Text = "SINGLES SCORE BOARD"
        End If

        ' START is left disabled and the message asks for player registration, so a match cannot
        ' begin from here until something re-enables the button.
        frmMain.btnSTART.Enabled = False
        frmMain.Message.Text = "プレイヤーの登録を行なって下さい。"
        frmMain.Label2.ForeColor = SystemColors.ControlText
        frmMain.Label2.BorderStyle = BorderStyle.None
    End Sub

    '前回の対戦と同一対戦であるか色で判定
    Private Sub SetMatchColor(ByVal p1 As Control, ByVal p2 As Control)
        ' Both controls receive the same gradient caption color. The inactive variant is used when
        ' frmMain.SysCaption contains "XP", and the active one otherwise.
        If frmMain.SysCaption.Contains("XP") Then
            p1.BackColor = SystemColors.GradientInactiveCaption
            p2.BackColor = SystemColors.GradientInactiveCaption
        Else
            p1.BackColor = SystemColors.GradientActiveCaption
            p2.BackColor = SystemColors.GradientActiveCaption
        End If


        ' preObject is chosen from p1's name alone. Pair labels map two per row, with Pair(2k+1)
        ' and Pair(2k+2) going to M(k+1)_A. League combo boxes cmbHn/cmbVn go to M(n+1)_A, so
        ' cmbH01 shares M2_A with Pair03, and no combo box reaches M1_A. A name outside these
        ' cases leaves preObject unchanged from its previous value.
        Select Case p1.Name
            Case "Pair01", "Pair02"
                preObject = M1_A
            Case "Pair03", "Pair04", "cmbH01", "cmbV01"
                preObject = M2_A
            Case "Pair05", "Pair06", "cmbH02", "cmbV02"
                preObject = M3_A
            Case "Pair07", "Pair08", "cmbH03", "cmbV03"
                preObject = M4_A
            Case "Pair09", "Pair10", "cmbH04", "cmbV04"
                preObject = M5_A
            Case "Pair11", "Pair12", "cmbH05", "cmbV05"
                preObject = M6_A
            Case "Pair13", "Pair14", "cmbH06", "cmbV06"
                preObject = M7_A
            Case "Pair15", "Pair16", "cmbH07", "cmbV07"
                preObject = M8_A
            Case "Pair17", "Pair18", "cmbH08", "cmbV08"
                preObject = M9_A
            Case "Pair19", "Pair20", "cmbH09", "cmbV09"
                preObject = M10_A
        End Select
    End Sub

End Class
