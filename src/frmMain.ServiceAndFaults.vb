' Handles the serve-side controls of the scoring form: clicks on the serve area, fault, let and
' fault-cancel actions, point labels, time and code warning buttons, the background-colour toggle
' and the tie-break checkbox. Most actions run only while btnADD_T.Enabled is true, and many of
' them go through ResetWhileService, which restarts endcWatch and raises EndTimeChange only while
' FileMode is NoFile or EXPORT. FaultCount holds a two-step state: a first fault sets it to 1 and
' shows "Second", and a confirmed second fault calls ADDITION_T or ADDITION_B and returns it to 0.
' Which of those two is called depends on PLAYER1.BackColor, compared against
' GradientInactiveCaption when sysInfo.caption contains "XP" and against Window otherwise.
Partial Public Class frmMain
    ''' <summary>
    ''' The numeric order matters: ResetWhileService tests FileMode &lt; IMPORT, so NoFile (0) and
    ''' EXPORT (1) pass, while IMPORT (2) and RECORD (3) do not.
    ''' </summary>
    Private Enum acsInfo As Integer
        NoFile = 0
        EXPORT = 1
        IMPORT = 2
        RECORD = 3
    End Enum

    Private Enum advInfo As Integer
        ADVN = 0
        SEMI = 1
        NOAD = 2
    End Enum


    ''' <summary>
    ''' Every field is kept as text; the code here reads only caption, through sysInfo, searching it
    ''' for "XP".
    ''' </summary>
    Private Structure systemStruct
        Public caption As String
        Public version As String
        Public csdVers As String
        Public tvmSize As String
        Public fpmSize As String
        Public comname As String
    End Structure


    ''' <summary>
    ''' Serve positions 1 and 2 map the PLAYER1 colour to the opposite routine from positions 3 and
    ''' 4. For example, with ServePstn = 1 on a non-XP caption and PLAYER1.BackColor = Window,
    ''' ADDITION_B runs, and with ServePstn = 3 it would be ADDITION_T.
    ''' </summary>
    Private Sub PictureBox12_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick, PictureBox2.MouseClick
        If btnADD_T.Enabled Then

            Select Case ServePstn
                Case 1, 2
                    If sysInfo.caption.Contains("XP") Then
                        If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then ADDITION_T() Else ADDITION_B()
                    Else
                        If PLAYER1.BackColor = SystemColors.Window Then ADDITION_B() Else ADDITION_T()
                    End If
                Case 3, 4
                    If sysInfo.caption.Contains("XP") Then
                        If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then ADDITION_B() Else ADDITION_T()
                    Else
                        If PLAYER1.BackColor = SystemColors.Window Then ADDITION_T() Else ADDITION_B()
                    End If
            End Select

        End If
    End Sub

    Private Sub End_Time_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnADD_T.Enabled Then ResetWhileService()
    End Sub

    ''' <summary>
    ''' mode defaults to 5 and is stored in EndChange; the fault-cancel paths and the time buttons
    ''' pass 2. clrflag = True paints End_Time yellow, and otherwise a red End_Time goes back to
    ''' Control.
    ''' </summary>
    Private Sub ResetWhileService(Optional ByVal mode As SByte = 5, Optional ByVal clrflag As Boolean = False)
        ' In IMPORT or RECORD mode nothing changes: no flag, no stopwatch restart and no timer
        ' change.
        If FileMode < acsInfo.IMPORT Then
            EndChange = mode

            If clrflag Then
                End_Time.BackColor = Color.Yellow
            Else
                If End_Time.BackColor = Color.Red Then End_Time.BackColor = SystemColors.Control
            End If

            ' Reset and Start rather than Restart, then the 100 ms interval is set before
            ' EndTimeChange is raised, so the timer sees a fresh stopwatch once the flag is on.
            endcWatch.Reset()
            Timer1.Interval = 100
            endcWatch.Start()
            EndTimeChange = True
        End If
    End Sub

    Private Sub TimeD_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnADD_T.Enabled Then ServiceFault()
    End Sub


    Private Sub btnFault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFault.Click
        If btnADD_T.Enabled Then ServiceFault()
        btnSTART.Focus()
    End Sub

    Private Sub btnFcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFcancel.Click
        ' MessageBox.Show pumps messages while it is open, so the count is checked again after the
        ' dialog closes before anything is cleared.
        If FaultCount > 0 Then
            If MessageBox.Show("フォルトをキャンセルしますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If FaultCount > 0 Then
                    End_Time.BackColor = SystemColors.Control
                    ' End_Time is set to Control first; ResetWhileService without clrflag only
                    ' touches the colour when it is red.
                    ResetWhileService(2)
                    FaultCount = 0
                    btnFault.Enabled = True
                    btnFcancel.Enabled = False
                    Label14.ForeColor = SystemColors.ControlText
                    Label14.Text = "First"
                    Label14.BorderStyle = BorderStyle.None
                End If
            End If
        End If
        btnSTART.Focus()
    End Sub

    Private Sub btnLet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLet.Click
        If btnADD_T.Enabled Then
            End_Time.BackColor = SystemColors.Control
            ResetWhileService()
        End If
        btnSTART.Focus()
    End Sub

    ''' <summary>
    ''' A first fault sets FaultCount to 1 and enables cancelling. A second fault asks for
    ''' confirmation, and Cancel leaves FaultCount at 1, so the next fault asks again. The timer
    ''' reset happens before the dialog either way.
    ''' </summary>
    Private Sub ServiceFault()
        End_Time.BackColor = SystemColors.Control
        ResetWhileService()
        If FaultCount > 0 Then
            If MessageBox.Show("ダブルフォルトです！", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                ' Same mapping as serve positions 3 and 4 in PictureBox12_MouseClick.
                If sysInfo.caption.Contains("XP") Then
                    If PLAYER1.BackColor = SystemColors.GradientInactiveCaption Then ADDITION_B() Else ADDITION_T()
                Else
                    If PLAYER1.BackColor = SystemColors.Window Then ADDITION_T() Else ADDITION_B()
                End If
                FaultCount = 0
                btnFcancel.Enabled = False
                Label14.ForeColor = SystemColors.ControlText
                Label14.Text = "First"
            End If
        Else
            FaultCount = 1
            btnFcancel.Enabled = True
            Label14.ForeColor = Color.Red
            Label14.Text = "Second"
        End If
    End Sub

    ''' <summary>
    ''' Does the same reset as btnFcancel_Click, but leaves End_Time, btnFault and btnFcancel
    ''' unchanged.
    ''' </summary>
    Private Sub Label14_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If FaultCount > 0 Then
            If MessageBox.Show("フォルトをキャンセルしますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If FaultCount > 0 Then
                    ResetWhileService(2)
                    FaultCount = 0
                    Label14.ForeColor = SystemColors.ControlText
                    Label14.Text = "First"
                    Label14.BorderStyle = BorderStyle.None
                End If
            End If
        End If
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Reconfiguring is allowed only while the start button reads "START"; otherwise the
        ' message shown depends on FileMode, and RECORD mode shows none.
        If btnSTART.Text = "START" Then
            ' A zero clock skips the warning and the reset entirely. On a non-zero clock the
            ' warning says all match data will be cleared, and Cancel leaves everything unchanged.
            If TimeD.Text <> "00:00:00" Then
                If MessageBox.Show("　この作業を選択した場合は、「ツール」メニューの「プレイヤー」" & vbCrLf & "　を再設定してください。" & vbCrLf & vbCrLf & _
                                   "スコアリングを一度始めた後でも新たな条件設定が可能になります。" & vbCrLf & "※但し、今までの試合経過のデータは全てクリアされてしまいます。", "注　意", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Cancel Then Exit Sub
                GoSetting()
                インポートToolStripMenuItem.Enabled = True

                ' Export is re-enabled only when LicenseKey is 1; import and player settings are
                ' always re-enabled.
                If LicenseKey = 1 Then
                    エクスポートToolStripMenuItem.Enabled = True
                End If

                プレイヤーToolStripMenuItem.Enabled = True
            End If
            btnSTART.Focus()
        ElseIf FileMode = acsInfo.EXPORT Then
            MessageBox.Show("現在、エクスポートにてスコアリング中です。", "注　意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf FileMode = acsInfo.IMPORT Then
            MessageBox.Show("現在、インポートにてシミュレーション中です。", "注　意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf FileMode = acsInfo.NoFile Then
            MessageBox.Show("　現在、スコアリング中です。", "注　意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Points1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Points1.Click
        ' sender is read late-bound; only labels drawn in ControlText react, so a label shown in
        ' another colour is read-only.
        If CType(sender.ForeColor, Color) = SystemColors.ControlText Then

            If Points1.Text = "AD" Then
                rdoSUB_T.Checked = True
                SUBTRACTION(0)
            ElseIf Points1.Text <> "" AndAlso CInt(Points1.Text) > 0 Then
                rdoSUB_T.Checked = True
                SUBTRACTION(0)
            End If
            ' The N option is always reselected, so the T selection lasts only for the
            ' SUBTRACTION(0) call.
            rdoSUB_N.Checked = True
        End If
    End Sub

    Private Sub Points2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Points2.Click
        If CType(sender.ForeColor, Color) = SystemColors.ControlText Then

            If Points2.Text = "AD" Then
                rdoSUB_B.Checked = True
                SUBTRACTION(0)
            ElseIf Points2.Text <> "" AndAlso CInt(Points2.Text) > 0 Then
                rdoSUB_B.Checked = True
                SUBTRACTION(0)
            End If

            rdoSUB_N.Checked = True
        End If
    End Sub

    Private Sub エントリーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles エントリーToolStripMenuItem.Click
        Dim entry As frmEntry = New frmEntry()
        entry.ShowDialog()
    End Sub


    Private Sub btnTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTime1.Click, btnTime2.Click
        ' Cycles the clicked button through visual style, then Yellow, then Red, then back to
        ' visual style with Control as its colour.
        If sender.UseVisualStyleBackColor = False Then

            If CType(sender.BackColor, Color) = Color.Yellow Then
                sender.BackColor = Color.Red
            Else
                sender.BackColor = SystemColors.Control
                sender.UseVisualStyleBackColor = True

            End If
        ElseIf sender.UseVisualStyleBackColor = True Then
            sender.BackColor = Color.Yellow
            sender.UseVisualStyleBackColor = False
        End If

        ' Every click, whatever the new colour, also paints End_Time yellow and restarts the
        ' service timer with EndChange = 2.
        ResetWhileService(2, True)
        btnSTART.Focus()
    End Sub

    Private Sub btnCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCode1.Click, btnCode2.Click

        ' Same cycle as btnTime_Click with Orange inserted: visual style, Yellow, Orange, Red,
        ' back to visual style. The service timer is not touched.
        If sender.UseVisualStyleBackColor = False Then

            If CType(sender.BackColor, Color) = Color.Yellow Then
                sender.BackColor = Color.Orange
            ElseIf CType(sender.BackColor, Color) = Color.Orange Then
                sender.BackColor = Color.Red
            Else
                sender.BackColor = SystemColors.Control
                sender.UseVisualStyleBackColor = True

            End If
        ElseIf sender.UseVisualStyleBackColor = True Then
            sender.BackColor = Color.Yellow
            sender.UseVisualStyleBackColor = False
        End If

        btnSTART.Focus()
    End Sub


    Private Sub chkBackColor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBackColor.CheckedChanged
        ' On a caption containing "XP" the checkbox has no effect.
        If sysInfo.caption.Contains("XP") Then
            Exit Sub
        End If

        If chkBackColor.Checked Then
            ' Only the player whose label currently carries GradientActiveCaption is swapped,
            ' PLAYER1 taking precedence. The points label follows only if its background matched,
            ' and its text colour only if that matched too.
            If PLAYER1.BackColor = SystemColors.GradientActiveCaption Then
                PLAYER1.BackColor = ChangeColor
                If Points1.BackColor = SystemColors.GradientActiveCaption Then
                    Points1.BackColor = ChangeColor
                    If Points1.ForeColor = SystemColors.GradientActiveCaption Then
                        Points1.ForeColor = ChangeColor
                    End If
                End If

            ElseIf PLAYER2.BackColor = SystemColors.GradientActiveCaption Then
                PLAYER2.BackColor = ChangeColor
                If Points2.BackColor = SystemColors.GradientActiveCaption Then
                    Points2.BackColor = ChangeColor
                    If Points2.ForeColor = SystemColors.GradientActiveCaption Then
                        Points2.ForeColor = ChangeColor
                    End If
                End If
            End If

            ' The picture boxes are repainted so that drawing done in their paint code picks up
            ' the new colours.
            PictureBox1.Refresh()
            PictureBox2.Refresh()
            PictureBox3.Refresh()
            PictureBox4.Refresh()
        Else

            ' The reverse of the checked branch: ChangeColor is swapped back to
            ' GradientActiveCaption with the same nesting.
            If PLAYER1.BackColor = ChangeColor Then
                PLAYER1.BackColor = SystemColors.GradientActiveCaption
                If Points1.BackColor = ChangeColor Then
                    Points1.BackColor = SystemColors.GradientActiveCaption
                    If Points1.ForeColor = ChangeColor Then
                        Points1.ForeColor = SystemColors.GradientActiveCaption
                    End If
                End If

            ElseIf PLAYER2.BackColor = ChangeColor Then
                PLAYER2.BackColor = SystemColors.GradientActiveCaption
                If Points2.BackColor = ChangeColor Then
                    Points2.BackColor = SystemColors.GradientActiveCaption
                    If Points2.ForeColor = ChangeColor Then
                        Points2.ForeColor = SystemColors.GradientActiveCaption
                    End If
                End If

            End If

            PictureBox1.Refresh()
            PictureBox2.Refresh()
            PictureBox3.Refresh()
            PictureBox4.Refresh()
        End If

        btnSTART.Focus()
    End Sub

    Private Sub chkTieBreak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTieBreak.Click
        Dim StatValue(1) As SByte

        ' Empty game counts count as 0. The parsed Byte is stored in an SByte, so counts up to 127
        ' pass through unchanged.
        If chkTieBreak.Checked Then
            If GameCount1.Text = "" Then
                StatValue(0) = 0
            Else
                StatValue(0) = CByte(GameCount1.Text)
            End If

            If GameCount2.Text = "" Then
                StatValue(1) = 0
            Else
                StatValue(1) = CByte(GameCount2.Text)
            End If
            check_TIEBREAK(StatValue(0), StatValue(1), True)
        Else
            ' Unchecking only shows a notice and clears TieBreak; check_TIEBREAK is not called.
            MessageBox.Show("タイ・ブレイクを取り止めます！", "確認", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TieBreak = False
        End If
    End Sub

    Private Sub rdoWarm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoWarm1.CheckedChanged
        btnReStart.Focus()
    End Sub

End Class


''' <summary>
''' Wraps one DateTime whose date part is always today and whose time part is set from text.
''' </summary>
Public Class ContinuationTime 'エンター時間の継続を作る

    Private cTime As DateTime
    Public Property time As DateTime
        Get
            Return cTime
        End Get
        Set(ByVal value As DateTime)
            cTime = value
        End Set
    End Property

    ''' <summary>
    ''' Joins today's long date with tm and parses the result in the current culture, for example tm
    ''' = "0:05:30" gives today at 00:05:30. Text that does not parse as a time throws
    ''' FormatException.
    ''' </summary>
    Sub patch(ByVal tm As String)
        cTime = DateTime.Parse(DateTime.Now.ToLongDateString + " " + tm)
    End Sub

    Sub Reset()
        ' Sets the value to midnight of today by parsing "0:0:0" the same way as patch.
        cTime = DateTime.Parse(DateTime.Now.ToLongDateString + " 0:0:0")
    End Sub

End Class
