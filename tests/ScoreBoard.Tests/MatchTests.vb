Public Class MatchTests
    Inherits BoardTest

    Private Const TieAsk = "☆☆☆ タイ・ブレイクを行ないますか？ ☆☆☆     "
    Private Const EndChangeBox = "●●● エンド・チェンジ ●●●     "

    ''' <summary>Clicks a point that opens boxes and answers them in order (OK if none given).</summary>
    Private Function Hit(top As Boolean, ParamArray answers() As DialogResult) As List(Of String)
        Dim b = If(top, Main.btnADD_T, Main.btnADD_B)
        Return Confirm(Sub() b.PerformClick(), answers)
    End Function

    ''' <summary>Wins a game to love from 0-0; the game box is answered OK.</summary>
    Private Function Game(top As Boolean, ParamArray answers() As DialogResult) As List(Of String)
        Score(top, 3)
        Return Hit(top, answers)
    End Function

    Private Sub Play(ParamArray tops() As Boolean)
        For Each t In tops
            Game(t)
        Next
    End Sub

    <Fact>
    Public Sub TieBreakAtGameCAllWithTwoUpIsPlayedToSeven()
        StartMatch(games:=4)
        Play(True, False, True, False, True, False, True)
        Dim boxes = Game(False, DialogResult.OK, DialogResult.Yes, DialogResult.Yes)
        Assert.Equal("Game won by Y. Beta, Game count 4 games all.  ", boxes(0))
        Assert.Equal(TieAsk, boxes(1))
        Assert.StartsWith(" ７ポイント制のタイ・ブレイク", boxes(2))
        Assert.Equal("タイ・ブレイクです。（エンド・チェンジは行ないません）", Status)
        Assert.EndsWith(" TIE BREAK 7", Log.Last())
        Assert.True(Run(Function() Main.chkTieBreak.Checked))
        Assert.Equal("0-0", Points())

        ' Ends change after every six points, each announced by a box.
        For i = 1 To 2
            Score(True) : Score(False) : Score(True) : Score(False) : Score(True)
            Assert.Equal("次のポイントの後、エンド・チェンジです。", Status)
            Assert.Equal({EndChangeBox}, Hit(False))
            Assert.Equal("エンド・チェンジです。", Status)
        Next
        Score(True)
        Assert.Equal("7-6", Points())
        Assert.Equal("4-4", Games())
        Assert.Equal({"Game and Set won by T. Alpha, Game count 5 games to 4.  "}, Hit(True))
        Run(Sub()
                Assert.Equal("1-0", Main.SetCount1.Text & "-" & Main.SetCount2.Text)
                Assert.Equal("5-4", Main.Previous1_1.Text & "-" & Main.Previous2_1.Text)
                Assert.Equal("8-6", Main.T11.Text & "-" & Main.T21.Text)
                Assert.True(Main.T11.Visible)
                Assert.False(Main.chkTieBreak.Checked)
            End Sub)
        Assert.Equal("セット・ブレイクです。（エンド・チェンジを行なって下さい）", Status)
        Assert.Equal("0-0", Points())
        Assert.EndsWith(" 2nd SET - 1st GAME", Log.Last())
    End Sub

    <Fact>
    Public Sub TenPointTieBreakChangesEndsUntilItIsWon()
        StartMatch(sets:=1, games:=4, twoUp:=DialogResult.No)
        Play(True, False, True, False, True)
        Assert.StartsWith(" ７ポイント制", Game(False, DialogResult.OK, DialogResult.Yes, DialogResult.No)(2))
        Score(True) : Score(False) : Score(True) : Score(False) : Score(True)
        Assert.Equal({EndChangeBox}, Hit(False))
        Score(True, 5)
        Assert.Equal({EndChangeBox}, Hit(False))   ' 8-4 does not win a ten-point tie-break
        Assert.Equal("8-4", Points())
    End Sub

    ''' <summary>Ticks the Tie Break box as a click does.</summary>
    Private Function TickTieBreak(ParamArray answers() As DialogResult) As List(Of String)
        Return Confirm(Sub() Raise(Main.chkTieBreak, "OnClick", EventArgs.Empty), answers)
    End Function

    <Fact>
    Public Sub TieBreakBoxIsRefusedAtAdvantage()
        StartMatch()
        Score(True, 3) : Score(False, 3) : Score(True)
        Assert.Equal({"現在タイ・ブレイクは選択できません！"}, TickTieBreak())
        Assert.False(Run(Function() Main.chkTieBreak.Checked))
        Assert.Equal("AD-40", Points())
    End Sub

    ''' <summary>F5/F8 on a side at 0 change nothing in a tie-break; on a side with a point they take it back.</summary>
    <Fact>
    Public Sub TieBreakUndoKeysLeaveTheServerAtZero()
        StartMatch()
        Assert.Equal({TieAsk}, TickTieBreak(DialogResult.Yes, DialogResult.Yes).Take(1))
        Dim lines = Log.Count
        Key(Keys.F5)
        Key(Keys.F8)
        Assert.Equal(1, Run(Function() CInt(Main.ServePstn)))
        Assert.Equal(lines, Log.Count)
        Score(True)
        Assert.Equal(4, Run(Function() CInt(Main.ServePstn)))
        Key(Keys.F5)
        Key(Keys.F8)
        Assert.Equal("0-0", Points())
        Assert.Equal(1, Run(Function() CInt(Main.ServePstn)))
    End Sub

    <Fact>
    Public Sub OneSetMatchEndsWithGameSetAndMatch()
        StartMatch(sets:=1, games:=6)
        Play(True, True, True, True, True)
        Assert.Equal({"Game and Set won by T. Alpha, Game count 6 games to 0.  "}, Game(True))
        Assert.Equal("Game set and Match won by T. Alpha, Set count 1 set to 0.  ", Status)
        Run(Sub()
                Assert.Equal("6-0", Main.Previous1_1.Text & "-" & Main.Previous2_1.Text)
                Assert.False(Main.btnADD_T.Enabled)
                Assert.False(Main.btnSTART.Enabled)
                Assert.Equal(Color.Orange, Main.Label2.ForeColor)
            End Sub)
        Assert.EndsWith(" MATCH", Log.Last())
    End Sub

    <Fact>
    Public Sub TwoUpDecidesWhetherGameCEndsTheSet()
        ' Without 2UP (asked for a one-set match under six games) the tie-break comes at
        ' GameC-1 all, and GameC with a one-game lead ends the set.
        StartMatch(sets:=1, games:=4, twoUp:=DialogResult.No)
        Play(True, False, True, False, True)
        Assert.Equal({"Game won by Y. Beta, Game count 3 games all.  ", TieAsk},
                     Game(False, DialogResult.OK, DialogResult.No))
        Assert.StartsWith("次のゲームの後、エンド・チェンジです。", Status)
        Assert.False(Run(Function() Main.chkTieBreak.Checked))
        Assert.Equal({"Game and Set won by T. Alpha, Game count 4 games to 3.  "}, Game(True, DialogResult.Cancel))
        Assert.Equal("3-3", Games())
        Assert.EndsWith(" CANCEL", Log.Last())

        ' With 2UP the same 4-3 is only a game, and 5-3 ends the set.
        Click(Main.btnSTART)
        Raise(Main.chk2UP, "OnClick", EventArgs.Empty)
        Assert.Equal("1-4-0-1", Log(3))
        Click(Main.btnSTART)
        Assert.StartsWith("Game won by T. Alpha, Game count 4 games to 3.", Hit(True).Single())
        Assert.Equal("4-3", Games())
        Assert.Equal("", Run(Function() Main.SetCount1.Text))
        Assert.Equal({"Game and Set won by T. Alpha, Game count 5 games to 3.  "}, Game(True, DialogResult.Cancel))
        Assert.Equal("4-3", Games())
    End Sub

    <Fact>
    Public Sub NewBallsAfterSevenGamesThenEveryNine()
        Const Notice = "（次のゲーム間でニューボールに交換します）"
        Dim label = Function() Run(Function() If(Main.Label13.Visible, Main.Label13.Text, ""))
        StartMatch(games:=4)
        Play(True, False, True, False, True)
        Assert.Equal("エンド・チェンジです。", Status)
        Game(False)
        Assert.Equal("次のゲームの後、エンド・チェンジです。" & Notice, Status)
        ' STOP and START announce it again from the game total.
        Click(Main.btnSTART)
        Click(Main.btnSTART)
        Assert.Equal("次のゲームの後、エンド・チェンジです。" & Notice, Status)
        Score(True)
        Assert.Equal("次のゲームは、ニューボールを使用します。", Status)
        Assert.Equal(Color.OrangeRed, Run(Function() Main.Message.BackColor))
        Score(True, 2)
        Hit(True)
        Assert.Equal("New balls, Please.", label())
        Game(True)
        Assert.Equal("", label())
        Assert.Equal("1-0", Run(Function() Main.SetCount1.Text & "-" & Main.SetCount2.Text))

        ' Second set: 3-4 after game 15, and game 16 may end the set.
        Play(False, True, False, True, False, True)
        Assert.Equal("次のゲームの後、エンド・チェンジです。", Status)
        Game(False)
        Assert.Equal("エンド・チェンジです。" & Notice, Status)
        Assert.Equal("", label())
        Score(False)
        Assert.StartsWith("次のセットの始まりでニューボールに交換します。", Status)
        Score(False, 2)
        Hit(False)
        Assert.Equal("1-1", Run(Function() Main.SetCount1.Text & "-" & Main.SetCount2.Text))
        Assert.Equal("New balls, Please.", label())
    End Sub
End Class
