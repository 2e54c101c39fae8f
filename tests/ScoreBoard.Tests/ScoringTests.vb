''' <summary>
''' Exercises scoring on the main board after Register and StartMatch: starting and stopping, points
''' through deuce and advantage, subtraction, faults and lets, the warning buttons, the warm-up
''' countdown, restart, function keys by end, and the semi-advantage and no-advantage rules. Each
''' test drives the form through the BoardTest helpers on the shared UI thread and reads results
''' back as text through Points, Games, Status and Log. Any click that opens a message box goes
''' through Confirm, because a plain Click waits on Invoke for a handler that is itself blocked on
''' the modal box. Log lines carry a running clock, so they are matched against patterns rather than
''' compared exactly.
''' </summary>
Public Class ScoringTests
    Inherits BoardTest

    ''' <summary>
    ''' Pattern for the HH:MM:SS stamp in log lines; the stamp depends on timing, so entries that
    ''' carry it are checked with Assert.Matches.
    ''' </summary>
    Private Const Clock As String = "\d\d:\d\d:\d\d"

    <Fact>
    Public Sub StartNeedsNamesAndStopLogsTheScore()
        ' Before any registration START is refused with a message box and keeps its START caption;
        ' Single also asserts that exactly one box opened.
        Assert.Equal("プレイヤーの登録後でなければスタートできません。", Confirm(Sub() Main.btnSTART.PerformClick(), DialogResult.OK).Single())
        Assert.Equal("START", Run(Function() Main.btnSTART.Text))

        StartMatch()
        Run(Sub()
                Assert.Equal("STOP", Main.btnSTART.Text)
                Assert.True(Main.btnADD_T.Enabled)
                Assert.True(Main.KeyPreview)
            End Sub)
        Assert.Equal("0-0", Points())
        ' The match clock ticks in real time, so the test polls for up to five seconds for the
        ' first second instead of reading it once.
        Assert.True(Within5s(Function() Main.TimeD.Text = "00:00:01"), "the match clock does not run")
        Score(True)
        Click(Main.btnSTART)
        ' After one PLAYER1 point the STOP line records the state; " {23}" demands exactly 23
        ' spaces of padding, so any change in the line's layout breaks this match.
        Assert.Matches("^\* " & Clock & " STOP A 2 {23}15 0 1 7 0 0$", Log.Last())
        ' Stopping turns the restart button into WARMup and disables scoring until play resumes.
        Assert.Equal("WARMup", Run(Function() Main.btnReStart.Text))
        Assert.False(Run(Function() Main.btnADD_T.Enabled))
        Assert.Equal("ゲームの再開と同時にスタートボタンをクリックして下さい。", Status)
    End Sub

    <Fact>
    Public Sub PointsGoThroughDeuceAndAdvantageToTheGame()
        StartMatch()
        Click(Main.btnADD_T)
        ' Each point adds a '+' line naming the side, P-1 for PLAYER1 and P-2 for PLAYER2;
        ' clicking a name label scores the same as its ADD button.
        Assert.Matches("^\+ " & Clock & " P-1$", Log.Last())
        Raise(Main.PLAYER2, "OnClick", EventArgs.Empty)
        Assert.Matches("^\+ " & Clock & " P-2$", Log.Last())
        Key(Keys.F1)                       ' PLAYER1 serves from end 1: F1 is his side
        Key(Keys.F12)
        ' Trace: btnADD_T gives 15-0, the PLAYER2 click 15-15, F1 30-15 and F12 30-30.
        Assert.Equal("30-30", Points())
        Raise(Main.PLAYER1, "OnClick", EventArgs.Empty)
        Click(Main.btnADD_B)
        Assert.Equal("40-40", Points())
        Key(Keys.F2)
        Assert.Equal("AD-40", Points())
        Key(Keys.F11)
        Assert.Equal("40-40", Points())
        ' Two returns to 40-40 count as two deuces; a hidden label reads as empty here, so the
        ' assert also checks that the label is shown.
        Assert.Equal("Deuce :  2 times", Run(Function() If(Main.Label13.Visible, Main.Label13.Text, "")))
        ' This makes it AD-40 again, so the next PLAYER1 point wins the game and opens a message
        ' box that needs Confirm.
        Click(Main.btnADD_T)
        Assert.Equal("Game won by T. Alpha, Game count 1 game to 0.  ",
                     Confirm(Sub() Main.btnADD_T.PerformClick(), DialogResult.OK).Single())
        Assert.Equal("1-0", Games())
        Assert.Equal("0-0", Points())
        ' A won game clears the points, raises the game count and logs the header for the next
        ' game.
        Assert.Matches("^\* " & Clock & " 2nd GAME$", Log.Last())
        Key(Keys.F1)                       ' now PLAYER2 serves, so F1 scores for him
        Assert.Equal("0-15", Points())
    End Sub

    <Fact>
    Public Sub SubtractionStepsAPointBack()
        StartMatch()
        Score(True, 2)
        Score(False)
        ' Choosing the top side for subtraction shades PLAYER1's point box orange, marking the box
        ' that btnSUB will take from.
        Run(Sub() Main.rdoSUB_T.PerformClick())
        Assert.Equal(Color.Orange, Run(Function() Main.Points1.BackColor))
        Click(Main.btnSUB)
        ' 30-15 minus one PLAYER1 point gives 15-15, and each subtraction logs a '-' line.
        Assert.Equal("15-15", Points())
        Assert.Matches("^- " & Clock & " P-1$", Log.Last())
        Run(Sub() Main.rdoSUB_B.PerformClick())
        Click(Main.btnSUB)
        Assert.Equal("15-0", Points())
        Assert.Matches("^- " & Clock & " P-2$", Log.Last())
        ' After a subtraction the choice falls back to none and btnSUB is disabled, so every
        ' subtraction needs a fresh choice of side.
        Assert.True(Run(Function() Main.rdoSUB_N.Checked AndAlso Not Main.btnSUB.Enabled))
        ' Clicking a point box subtracts as well, even with no side chosen: 15-0 becomes 0-0 and a
        ' P-1 line is logged.
        Raise(Main.Points1, "OnClick", EventArgs.Empty)
        Assert.Equal("0-0", Points())
        Assert.Matches("^- " & Clock & " P-1$", Log.Last())
    End Sub

    <Fact>
    Public Sub FaultsLetsAndFaultCancel()
        StartMatch()
        Click(Main.btnFault)
        Run(Sub()
                ' A first fault switches the serve label to Second in red and enables the fault
                ' cancel button.
                Assert.Equal("Second", Main.Label14.Text)
                Assert.Equal(Color.Red, Main.Label14.ForeColor)
                Assert.True(Main.btnFcancel.Enabled)
            End Sub)
        Click(Main.btnLet)                 ' a let replays the same (second) serve
        Assert.Equal("Second", Run(Function() Main.Label14.Text))
        ' Cancelling a fault asks Yes/No; Yes restores the first serve and disables the cancel
        ' button again.
        Assert.Equal("フォルトをキャンセルしますか？", Confirm(Sub() Main.btnFcancel.PerformClick(), DialogResult.Yes).Single())
        Run(Sub()
                Assert.Equal("First", Main.Label14.Text)
                Assert.False(Main.btnFcancel.Enabled)
            End Sub)
        Click(Main.btnFault)
        ' A fault on the second serve asks about the double fault; Cancel leaves the score as it
        ' was and keeps the second serve.
        Assert.Equal("ダブルフォルトです！", Confirm(Sub() Main.btnFault.PerformClick(), DialogResult.Cancel).Single())
        Assert.Equal("0-0", Points())
        Assert.Equal("Second", Run(Function() Main.Label14.Text))
        ' OK accepts the double fault, after which the serve returns to First.
        Confirm(Sub() Main.btnFault.PerformClick(), DialogResult.OK)
        Assert.Equal("0-15", Points())     ' the receiver's point
        Assert.Equal("First", Run(Function() Main.Label14.Text))
    End Sub

    <Fact>
    Public Sub TimeAndCodeWarningsCycleTheirColours()
        StartMatch()
        Dim time As New List(Of String), code As New List(Of String)
        For i = 1 To 3
            Click(Main.btnTime1)
            ' The '*' marks UseVisualStyleBackColor, which is how the button's default look shows
            ' once its cycle wraps around.
            time.Add(Run(Function() Main.btnTime1.BackColor.Name & If(Main.btnTime1.UseVisualStyleBackColor, "*", "")))
        Next
        For i = 1 To 4
            Click(Main.btnCode1)
            code.Add(Run(Function() Main.btnCode1.BackColor.Name & If(Main.btnCode1.UseVisualStyleBackColor, "*", "")))
        Next
        ' The time warning steps through yellow, red and back to default in three clicks; the code
        ' warning adds orange and so takes four.
        Assert.Equal({"Yellow", "Red", "Control*"}, time)
        Assert.Equal({"Yellow", "Orange", "Red", "Control*"}, code)
        ' End_Time keeps its yellow shading after the time button has gone back to its default
        ' look.
        Assert.Equal(Color.Yellow, Run(Function() Main.End_Time.BackColor))
    End Sub

    <Fact>
    Public Sub WarmUpCountsFiveMinutesDown()
        Register("T. Alpha", "Y. Beta")
        ' The warm-up choice is made before START, so the restart button starts the countdown
        ' instead of resuming play.
        Run(Sub() Main.rdoWarm1.PerformClick())
        Click(Main.btnReStart)
        Run(Sub()
                Assert.False(Main.btnReStart.Enabled)
                Assert.False(Main.rdoWarm1.Visible)
                Assert.Equal(SystemColors.GradientActiveCaption, Main.End_Time.BackColor)
            End Sub)
        ' Like "04:5#" accepts any reading from 04:50 to 04:59, which the countdown from 05:00
        ' must reach within five seconds.
        Assert.True(Within5s(Function() Main.End_Time.Text Like "04:5#"), "no countdown from 05:00")
    End Sub

    <Fact>
    Public Sub RestartResetsPointsAndClockAndRelightsTheFirstServer()
        StartMatch()
        Score(True, 3)
        Confirm(Sub() Main.btnADD_T.PerformClick(), DialogResult.OK)
        Score(False)
        ' Three points and a confirmed fourth give PLAYER1 the game, after which the serve
        ' highlight moves from PLAYER1 to PLAYER2.
        Assert.Equal(SystemColors.Window, Run(Function() Main.PLAYER1.BackColor))
        ' Restart asks once, then clears the points, the games (shown as '-') and the clock, and
        ' lights the first server again.
        Assert.Equal("ポイントと経過時間をリセットして試合を再開します。", Confirm(Sub() Main.btnReStart.PerformClick(), DialogResult.OK).Single())
        Assert.Equal("0-0", Points())
        Assert.Equal("-", Games())
        Run(Sub()
                Assert.Equal("00:00:00", Main.TimeD.Text)
                Assert.Equal(SystemColors.GradientActiveCaption, Main.PLAYER1.BackColor)
                Assert.Equal(SystemColors.Window, Main.PLAYER2.BackColor)
            End Sub)
        ' The log goes back to exactly the opening lines, so the game and point lines logged
        ' before the restart are gone.
        Assert.Equal({"OPEN", "T. Alpha", "Y. Beta", "3-6-0-1", "1-1-7-0-0", "", "* 00:00:00 1st SET - 1st GAME"}, Log)
    End Sub

    ''' <summary>F1/F2 score for the player at the server's side of end 1, the other side at end 3; keys do nothing once stopped.</summary>
    <Fact>
    Public Sub FunctionKeysFollowTheEnd()
        Register("T. Alpha", "Y. Beta", rightEnd:=True)
        Click(Main.btnSTART)
        ' Here F1 gives 0-15 and F11 then gives 15-15, so with the right end chosen F1 scores for
        ' PLAYER2 and F11 for PLAYER1.
        Key(Keys.F1)
        Assert.Equal("0-15", Points())
        Key(Keys.F11)
        Assert.Equal("15-15", Points())
        Key(Keys.F2)
        Key(Keys.F12)
        Assert.Equal("30-30", Points())
        Click(Main.btnSTART)
        Key(Keys.F1)
        Assert.Equal("30-30", Points())
    End Sub

    ''' <summary>Semi-advantage: one advantage, then the next deuce decides; a cancelled deciding point keeps it deciding.</summary>
    <Fact>
    Public Sub SemiAdvantageAllowsOneAdvantage()
        ' Deuce index 1 in the registration combo selects semi-advantage, and the label appears at
        ' the first 40-40.
        StartMatch(deuce:=1)
        Score(True, 3)
        Score(False, 3)
        Run(Sub()
                Assert.Equal("SEMI ADVANTAGE", Main.Label13.Text)
                Assert.True(Main.Label13.Visible)
            End Sub)
        ' PLAYER1 takes the single advantage and then loses it; at the second 40-40 the label
        ' turns red because the next point decides.
        Score(True)
        Score(False)
        Assert.Equal("40-40", Points())
        Assert.Equal(Color.Red, Run(Function() Main.Label13.ForeColor))
        ' Cancelling the deciding point's box logs an '!' CANCEL line and adds no game, so
        ' PLAYER2's point does not count.
        Confirm(Sub() Main.btnADD_B.PerformClick(), DialogResult.Cancel)
        Assert.Matches("^! " & Clock & " CANCEL$", Log.Last())
        Assert.True(Run(Function() Main.Label13.Visible))
        Assert.Equal("Game won by T. Alpha, Game count 1 game to 0.  ",
                     Confirm(Sub() Main.btnADD_T.PerformClick(), DialogResult.OK).Single())
        Assert.Equal("1-0", Games())
        Assert.False(Run(Function() Main.Label13.Visible))
        ' Once the game is won the label is hidden again while Advtg still reads 1.
        Assert.Equal(1, Run(Function() Main.Advtg))
    End Sub

    ''' <summary>No advantage: the point at deuce wins; cancelling its confirmation leaves the score at deuce.</summary>
    <Fact>
    Public Sub NoAdvantageDecidesAtDeuceAndACancelKeepsTheScore()
        ' Deuce index 2 selects no advantage, so the label is already red at the first 40-40.
        StartMatch(deuce:=2)
        Score(True, 3)
        Score(False, 3)
        Run(Sub()
                Assert.Equal("NO ADVANTAGE", Main.Label13.Text)
                Assert.Equal(Color.Red, Main.Label13.ForeColor)
            End Sub)
        ' Cancel discards the deciding point: games stay 0-0, points stay 40-40 and PLAYER2's
        ' point box keeps its normal text colour.
        Assert.Equal("Game won by Y. Beta, Game count 1 game to 0.  ",
                     Confirm(Sub() Main.btnADD_B.PerformClick(), DialogResult.Cancel).Single())
        Assert.Matches("^! " & Clock & " CANCEL$", Log.Last())
        Assert.Equal("0-0", Games())
        Assert.Equal("40-40", Points())
        Assert.Equal(SystemColors.ControlText, Run(Function() Main.Points2.ForeColor))
        ' Answering OK this time gives the game to PLAYER2, which makes it 0-1.
        Confirm(Sub() Main.btnADD_B.PerformClick(), DialogResult.OK)
        Assert.Equal("0-1", Games())
    End Sub
End Class
