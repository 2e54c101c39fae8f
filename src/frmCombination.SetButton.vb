' Runs the "SET" step of building the match line-up on this form and hands the finished first
' pairing to frmMain. In league mode the names come from the cmbH/cmbV combo box rows; otherwise
' they come from the Pair text boxes, with bracketed parts cut out of the text. When fewer league
' names than twice the NumericUpDown4 match count are present, the SemiAuto flag is raised, the
' score boxes are zeroed and Left_NextLeague/Right_NextLeague fill blank names with numbered
' placeholders. goNextCheck either resets the rows' colours, names and scores, or reports whether
' a coloured row already has a score. SemiAuto, LeagueCount and the Lsingles/Ldoubles counters are
' shared form state carried between clicks.
Partial Public Class frmCombination
    'メンバークリア（Scoreset）
    Private Sub ScoreSet_Clear(ByVal flag As Boolean)

        Dim i As Integer
        ' Holds the two score boxes of matches 2 to 10; match 1's boxes are not in this array and
        ' are not touched here.
        Dim c As Control() = New Control(17) _
                               {M2_A, M2_B, M3_A, M3_B, M4_A, M4_B, M5_A, M5_B, M6_A, M6_B, _
                                M7_A, M7_B, M8_A, M8_B, M9_A, M9_B, M10_A, M10_B}

        ' NumericUpDown4 holds the match count, and each match owns two boxes. For example, a
        ' value of 4 loops i from 0 to 7 and covers M2_A through M5_B. A value of 9 covers all 18
        ' entries.
        For i = 0 To (NumericUpDown4.Value * 2) - 1
            If flag Then
                c(i).Text = "0"
            Else
                c(i).Text = ""
            End If
        Next
        ' True is passed only when semi-manual mode starts. Hiding the selector keeps the match
        ' count from changing while the loop bound above is in use.
        If flag Then
            NumericUpDown4.Visible = False
            MessageBox.Show("　半手動にて組合せ作業を行います。「NEXT」ボタンで" & vbCrLf & _
                            "　プレイヤー名を確定して組合せを決定して下さい。" & vbCrLf & vbCrLf & _
                            "ダブルスを行う場合は事前に何れかのチームでダブルスを" & vbCrLf & _
                            "選択しておいて下さい。また、プレイヤー名記入欄に青い" & vbCrLf & _
                            "表示がなくなる迄、「NEXT」ボタンをクリックして作業を" & vbCrLf & _
                            "完了（「SET」ボタンを再び使用可に）して下さい。" & vbCrLf & vbCrLf & _
                            "但し試合数を選択し忘れた場合は、「Teams」のチェック" & vbCrLf & _
                            "ボックスを一度選択し直して下さい。", "通　知", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    '組合せSET確定
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        Dim i As Integer
        Dim h(1) As Integer
        Dim s(1, 1) As String
        Dim tmp As Boolean

        ' i starts at 18 so that team mode, which forces 9 matches, meets the i = Value * 2 finish
        ' test below.
        h(0) = 0 : h(1) = 0
        s(0, 0) = "" : s(0, 1) = "" : s(1, 0) = "" : s(1, 1) = ""
        i = 18
        tmp = False

        If chkLeague.Checked Then
            ' The returned count decides the mode: below twice the match count means names are
            ' missing and the run switches to semi-manual.
            i = Count_cmbHV(h(0), h(1), True)  'リーグ戦カウント

            'マニュアル処理
            If i < (NumericUpDown4.Value * 2) Then
                SemiAuto = True : ScoreSet_Clear(True)
            End If

            ' SemiAuto is cleared only when the line-up finishes. Once it is set, every later
            ' league SET fills blank names in the first row with placeholders and advances the
            ' counters.
            If SemiAuto Then
                Left_NextLeague(cmbH01, cmbV01)
                Right_NextLeague(cmbH01, cmbV01)
            End If

            s(0, 0) = cmbH01.Text
            s(0, 1) = cmbV01.Text
            SetMatchColor(cmbH01, cmbV01)

            ' Counts every league SET click, even when a name stays blank and the rest is skipped.
            LeagueCount = LeagueCount + 1


            ' An empty M2_A marks the score boxes as not set up; only then does finishing push
            ' names to the main form.
            If M2_A.Text.Length = 0 Then tmp = True     'コンボボックスの項目数指定チェック
        Else
            ' Team mode always uses nine matches, so i (18) equals 9 * 2 and finishing depends
            ' only on both names being present.
            NumericUpDown4.Value = 9

            ' Remove's count here is measured from the string start, so the bracket is expected at
            ' the front. For example, "(A) xyz" has "(" at 0 and ")" at 2, so the count is 4 and
            ' "xyz" remains. Both brackets must be present.
            s(0, 0) = Pair01.Text.Remove(Pair01.Text.IndexOf("("), Pair01.Text.IndexOf(")") + 2)
            s(0, 1) = Pair02.Text.Remove(Pair02.Text.IndexOf("("), Pair02.Text.IndexOf(")") + 2)
            SetMatchColor(Pair01, Pair02)

            If M1_A.Text.Length = 0 Then tmp = True     'コンボボックス項目数指定チェック
        End If

        If s(0, 0).Length <> 0 AndAlso s(0, 1).Length <> 0 Then

            ' This runs only when both names exist. It locks SET and Match and opens NEXT for the
            ' following pairing.
            btnMatch.Enabled = False : btnSet.Text = "SET" : btnSet.Enabled = False
            btnNext.Enabled = True : Label3.Enabled = True


            '全ての試合数SETが終わったか判断する

            '組合せ終了
            If i = (NumericUpDown4.Value * 2) Then
                ' This is reached when the counted names equal twice the match count, which is
                ' always the case in team mode.
                SemiAuto = False
                If tmp Then
                    If chkLeague.Checked Or chkSingles.Checked Then
                        frmMain.PLAYER1.Text = s(0, 0)
                        frmMain.PLAYER2.Text = s(0, 1)
                    Else
                        ' Cuts a further bracketed part plus one following character. For example,
                        ' "ab(cd) ef" has "(" at 2 and ")" at 5, so the count is 5, "(cd) " is
                        ' removed and "abef" remains.
                        frmMain.PLAYER1.Text = s(0, 0).Remove(s(0, 0).IndexOf("("), s(0, 0).IndexOf(")") + 2 - _
                                                              s(0, 0).IndexOf("("))
                        frmMain.PLAYER2.Text = s(0, 1).Remove(s(0, 1).IndexOf("("), s(0, 1).IndexOf(")") + 2 - _
                                                              s(0, 1).IndexOf("("))
                    End If
                    SetMainForm()

                    MessageBox.Show("　スコア（起動）画面の「ツール」メニューの「プレイヤー」で" & vbCrLf & _
                                    "　サーバー、サービングポジション、セット数、及びゲーム数を" & vbCrLf & _
                                    "　設定してから「スタート」ボタンをクリックして下さい。", "通　知", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' Leaves a flag on frmMain and brings it forward so the player settings are
                    ' done before starting.
                    frmMain.PlayerMenuOpen = True : frmMain.Activate()
                End If
            End If
        End If

    End Sub


    'Combination組合感しチェック
    Public Function goNextCheck(Optional ByVal eraseflag1 As Boolean = False, _
                                Optional ByVal eraseflag2 As Boolean = False) As Boolean
        ' Stays False on the erase path. On the check path it becomes True at the first row that
        ' passes.
        Dim bl As Boolean = False

        ' Resets only the colour of every row back to default, whether in league or team mode.
        ' Names are blanked only when eraseflag2 is also set.
        If eraseflag1 Then
            '戻った場合は背景色をデフォルトにする

            '起動時半手動で消去、又は戻った場合色と文字を消す
            If chkLeague.Checked Then
                cmbH01.BackColor = SystemColors.Window : cmbV01.BackColor = SystemColors.Window
                cmbH02.BackColor = SystemColors.Window : cmbV02.BackColor = SystemColors.Window
                cmbH03.BackColor = SystemColors.Window : cmbV03.BackColor = SystemColors.Window
                cmbH04.BackColor = SystemColors.Window : cmbV04.BackColor = SystemColors.Window
                cmbH05.BackColor = SystemColors.Window : cmbV05.BackColor = SystemColors.Window
                cmbH06.BackColor = SystemColors.Window : cmbV06.BackColor = SystemColors.Window
                cmbH07.BackColor = SystemColors.Window : cmbV07.BackColor = SystemColors.Window
                cmbH08.BackColor = SystemColors.Window : cmbV08.BackColor = SystemColors.Window
                cmbH09.BackColor = SystemColors.Window : cmbV09.BackColor = SystemColors.Window

                If eraseflag2 Then
                    cmbH01.Text = "" : cmbV01.Text = "" : cmbH02.Text = "" : cmbV02.Text = ""
                    cmbH03.Text = "" : cmbV03.Text = "" : cmbH04.Text = "" : cmbV04.Text = ""
                    cmbH05.Text = "" : cmbV05.Text = "" : cmbH06.Text = "" : cmbV06.Text = ""
                    cmbH07.Text = "" : cmbV07.Text = "" : cmbH08.Text = "" : cmbV08.Text = ""
                    cmbH09.Text = "" : cmbV09.Text = ""
                End If
            Else
                Pair01.BackColor = SystemColors.Window : Pair02.BackColor = SystemColors.Window
                Pair03.BackColor = SystemColors.Window : Pair04.BackColor = SystemColors.Window
                Pair05.BackColor = SystemColors.Window : Pair06.BackColor = SystemColors.Window
                Pair07.BackColor = SystemColors.Window : Pair08.BackColor = SystemColors.Window
                Pair09.BackColor = SystemColors.Window : Pair10.BackColor = SystemColors.Window
                Pair11.BackColor = SystemColors.Window : Pair12.BackColor = SystemColors.Window
                Pair13.BackColor = SystemColors.Window : Pair14.BackColor = SystemColors.Window
                Pair15.BackColor = SystemColors.Window : Pair16.BackColor = SystemColors.Window
                Pair17.BackColor = SystemColors.Window : Pair18.BackColor = SystemColors.Window
                Pair19.BackColor = SystemColors.Window : Pair20.BackColor = SystemColors.Window

                If eraseflag2 Then
                    Pair01.Text = "" : Pair02.Text = "" : Pair03.Text = "" : Pair04.Text = ""
                    Pair05.Text = "" : Pair06.Text = "" : Pair07.Text = "" : Pair08.Text = ""
                    Pair09.Text = "" : Pair10.Text = "" : Pair11.Text = "" : Pair12.Text = ""
                    Pair13.Text = "" : Pair14.Text = "" : Pair15.Text = "" : Pair16.Text = ""
                    Pair17.Text = "" : Pair18.Text = "" : Pair19.Text = "" : Pair20.Text = ""
                End If
            End If
            'スコアset
            If Not chkLeague.Checked Then
                ' League mode keeps match 1's scores; team mode clears them along with the rest.
                M1_A.Text = "" : M1_B.Text = ""
            End If
            M2_A.Text = "" : M2_B.Text = "" : M3_A.Text = "" : M3_B.Text = ""
            M4_A.Text = "" : M4_B.Text = "" : M5_A.Text = "" : M5_B.Text = ""
            M6_A.Text = "" : M6_B.Text = "" : M7_A.Text = "" : M7_B.Text = ""
            M8_A.Text = "" : M8_B.Text = "" : M9_A.Text = "" : M9_B.Text = ""
            M10_A.Text = "" : M10_B.Text = ""

            'Next時のデータチェック
        Else
            ' A row counts when SetMatchColor-style colouring left it off the default colour and
            ' its score box is filled. League row k pairs with match k+1, for example cmbH03 with
            ' M4_A.
            If chkLeague.Checked Then
                If (cmbH01.BackColor <> SystemColors.Window) AndAlso (M2_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (cmbH02.BackColor <> SystemColors.Window) AndAlso (M3_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (cmbH03.BackColor <> SystemColors.Window) AndAlso (M4_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (cmbH04.BackColor <> SystemColors.Window) AndAlso (M5_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (cmbH05.BackColor <> SystemColors.Window) AndAlso (M6_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (cmbH06.BackColor <> SystemColors.Window) AndAlso (M7_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (cmbH07.BackColor <> SystemColors.Window) AndAlso (M8_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (cmbH08.BackColor <> SystemColors.Window) AndAlso (M9_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (cmbH09.BackColor <> SystemColors.Window) AndAlso (M10_A.Text.Length <> 0) Then
                    bl = True
                End If
            Else
                ' Team rows use odd Pair boxes: Pair(2k-1) pairs with match k, for example Pair05
                ' with M3_A. The ElseIf chain stops at the first hit.
                If (Pair01.BackColor <> SystemColors.Window) AndAlso (M1_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair03.BackColor <> SystemColors.Window) AndAlso (M2_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair05.BackColor <> SystemColors.Window) AndAlso (M3_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair07.BackColor <> SystemColors.Window) AndAlso (M4_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair09.BackColor <> SystemColors.Window) AndAlso (M5_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair11.BackColor <> SystemColors.Window) AndAlso (M6_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair13.BackColor <> SystemColors.Window) AndAlso (M7_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair15.BackColor <> SystemColors.Window) AndAlso (M8_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair17.BackColor <> SystemColors.Window) AndAlso (M9_A.Text.Length <> 0) Then
                    bl = True
                ElseIf (Pair19.BackColor <> SystemColors.Window) AndAlso (M10_A.Text.Length <> 0) Then
                    bl = True
                End If
            End If
        End If

        Return bl

    End Function


    'メインフォームのAnalysisホットキー登録用コンボボックス
    Private Sub SetMainComboBox()

        ' Rebuilds both lists from scratch so earlier entries never remain. Blank names are still
        ' added as empty items.
        frmMain.ComboBox1.Items.Clear()
        frmMain.ComboBox2.Items.Clear()

        ' This leading entry shifts ComboBox1 by one: cmbH01 sits at index 1 there, while cmbV01
        ' sits at index 0 in ComboBox2.
        frmMain.ComboBox1.Items.Add("○")

        frmMain.ComboBox1.Items.Add(cmbH01.Text)
        frmMain.ComboBox2.Items.Add(cmbV01.Text)

        frmMain.ComboBox1.Items.Add(cmbH02.Text)
        frmMain.ComboBox2.Items.Add(cmbV02.Text)
        frmMain.ComboBox1.Items.Add(cmbH03.Text)
        frmMain.ComboBox2.Items.Add(cmbV03.Text)
        frmMain.ComboBox1.Items.Add(cmbH04.Text)
        frmMain.ComboBox2.Items.Add(cmbV04.Text)
        frmMain.ComboBox1.Items.Add(cmbH05.Text)
        frmMain.ComboBox2.Items.Add(cmbV05.Text)
        frmMain.ComboBox1.Items.Add(cmbH06.Text)
        frmMain.ComboBox2.Items.Add(cmbV06.Text)
        frmMain.ComboBox1.Items.Add(cmbH07.Text)
        frmMain.ComboBox2.Items.Add(cmbV07.Text)
        frmMain.ComboBox1.Items.Add(cmbH08.Text)
        frmMain.ComboBox2.Items.Add(cmbV08.Text)
        frmMain.ComboBox1.Items.Add(cmbH09.Text)
        frmMain.ComboBox2.Items.Add(cmbV09.Text)

    End Sub

    '左側Next Member
    Private Sub Left_NextLeague(ByVal c1 As Control, ByVal c2 As Control)

        ' A blank left name is filled in; a typed one only advances its counter, so the counters
        ' step once per call either way.
        If c1.Text.Length = 0 Then
            ' Doubles is judged from the opposite side, and both the ASCII and full-width slash
            ' count. For example, with group " A " and Ldoubles(0, 1) at 1, the name becomes "A
            ' D2/D2".
            If c2.Text.Contains("/") Or c2.Text.Contains("／") Then
                Ldoubles(0, 1) += 1
                c1.Text = Trim(cmbHgroup.Text) & " D" & Ldoubles(0, 1).ToString & "/D" & Ldoubles(0, 1).ToString
            Else
                Lsingles(0, 0) += 1
                '半手動ボタンシングルスにてプレイヤー名がセット出来てない
                c1.Text = Trim(cmbHgroup.Text) & " S-" & Lsingles(0, 0).ToString
            End If
        ElseIf c1.Text.Contains("/") Or c1.Text.Contains("／") Then
            ' The counter still advances for a typed name, so the numbering of later placeholders
            ' stays in step with the pairings already set.
            Ldoubles(0, 1) += 1
        Else
            Lsingles(0, 0) += 1
        End If

    End Sub

    '右側Next Member
    Private Sub Right_NextLeague(ByVal c1 As Control, ByVal c2 As Control)

        ' Mirrors Left_NextLeague for the right side: it uses row 1 of the counters and cmbVgroup,
        ' and fills c2.
        If c2.Text.Length = 0 Then
            ' Doubles is judged from the left name c1, the mirror of how the left side reads c2.
            If c1.Text.Contains("/") Or c1.Text.Contains("／") Then
                Ldoubles(1, 1) += 1
                c2.Text = Trim(cmbVgroup.Text) & " D" & Ldoubles(1, 1).ToString & "/D" & Ldoubles(1, 1).ToString
            Else
                Lsingles(1, 0) += 1
                '半手動ボタンシングルスにてプレイヤー名がセットされてない
                c2.Text = Trim(cmbVgroup.Text) & " S-" & Lsingles(1, 0).ToString
            End If
        ElseIf c2.Text.Contains("/") Or c2.Text.Contains("／") Then
            Ldoubles(1, 1) += 1
        Else
            Lsingles(1, 0) += 1
        End If

    End Sub

End Class
