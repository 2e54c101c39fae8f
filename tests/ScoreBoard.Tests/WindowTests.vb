Imports System.IO
Imports System.Text

Public Class WindowTests
    Inherits BoardTest

    ''' <summary>The name file as the program writes it under Mono: one file named with backslashes.</summary>
    Private ReadOnly Property NameList As String
        Get
            ' On Unix Path.Combine treats the backslashes as ordinary characters, so this is
            ' Folder plus a single file name, and the file search in the entry test expects
            ' exactly this path.
            Return Path.Combine(Folder, ".\Registfile\namelist.txt")
        End Get
    End Property

    ''' <summary>
    ''' Six names are enough for six singles players or for doubles, and their order matters because
    ''' slot i always takes names(i - 1).
    ''' </summary>
    Private ReadOnly names As String() = {"Ann", "Bob", "Cid", "Dan", "Eve", "Fay"}

    ''' <summary>Entry slot i of the matchup window (slots 2 and up are made at Load).</summary>
    Private Shared Function Slot(m As ScoreBoard.frmCombination, i As Integer) As ComboBox
        ' Find with False searches only the form's own controls, and Single fails when a slot is
        ' missing or repeated; the index is padded to two digits, so slot 2 is CmbNo02.
        Return CType(m.Controls.Find("CmbNo" & i.ToString("00"), False).Single(), ComboBox)
    End Function

    ''' <summary>Writes the name file and opens Tools &gt; マッチアップ.</summary>
    Private Function OpenMatchup(lines As String()) As ScoreBoard.frmCombination
        ' The file is written with the same encoding the tests read it back with, and it must
        ' exist before the click, because the menu item checks for it.
        File.WriteAllLines(NameList, lines, Encoding.Default)
        ' Run is enough here because the matchup window opens without a modal loop, so the click
        ' returns and WaitForm then finds the window.
        Run(Sub() Main.マッチアップToolStripMenuItem.PerformClick())
        Return WaitForm(Of ScoreBoard.frmCombination)()
    End Function

    <Fact>
    Public Sub OptionsAreRefusedBeforeRegistrationAndThenMoveTheServe()
        ' Before registration Options shows a refusal box, which Confirm answers with its default
        ' OK.
        Assert.Equal("この作業はプレイヤーの登録後でなければ選択できません。", Confirm(Sub() Main.オプションToolStripMenuItem.PerformClick()).Single())

        Register("T. Alpha", "Y. Beta")
        ' Options reuses frmSub with the title and both names read-only, so only the other
        ' settings, such as the server, can change.
        Dim r = Begin(Sub() Main.オプションToolStripMenuItem.PerformClick())
        Dim d = WaitForm(Of ScoreBoard.frmSub)()
        Run(Sub()
                Assert.Equal({"OPEN", "T. Alpha", "Y. Beta"}, {d.TextBox1.Text, d.TextBox2.Text, d.TextBox3.Text})
                Assert.True(d.TextBox1.ReadOnly AndAlso d.TextBox2.ReadOnly AndAlso d.TextBox3.ReadOnly)
                ' Choosing the second player as server moves the highlight to PLAYER2 and sets
                ' FirstSrvr to 2.
                d.RadioButton2.Checked = True
                d.Button1.PerformClick()
            End Sub)
        [End](r)
        Run(Sub()
                Assert.Equal(SystemColors.Window, Main.PLAYER1.BackColor)
                Assert.Equal(SystemColors.GradientActiveCaption, Main.PLAYER2.BackColor)
                Assert.Equal(2, CInt(Main.FirstSrvr))
            End Sub)
        Assert.Equal("ゲームの開始と同時にスタートボタンをクリックして下さい。", Status)

        ' STOP before the clock moves opens Tools again; the points already logged stay.
        Click(Main.btnSTART)
        Score(True)
        Click(Main.btnSTART)
        ' Stopping enables the Tools menu again; the dialog is then accepted unchanged and the P-1
        ' line logged before the stop must still be there.
        Assert.True(Run(Function() Main.ToolMenuItem.Enabled))
        r = Begin(Sub() Main.オプションToolStripMenuItem.PerformClick())
        d = WaitForm(Of ScoreBoard.frmSub)()
        Run(Sub() d.Button1.PerformClick())
        [End](r)
        Assert.Contains(Log, Function(l) l.EndsWith(" P-1"))
    End Sub

    <Fact>
    Public Sub EntryInsertsRefusesDuplicatesAndDeletes()
        ' The entry form stays open modally until it is closed, so it is opened with Begin, and
        ' each insert or delete asks whether to keep editing.
        Dim r = Begin(Sub() Main.エントリーToolStripMenuItem.PerformClick())
        Dim g = WaitForm(Of ScoreBoard.frmEntry)()
        For Each name In {"Alpha", "Beta"}
            ' ComboBox1 takes the name and Button1 inserts it; answering Yes keeps the form open
            ' for the next name.
            Assert.Equal({"プレイヤーの編集作業を続けますか？"}, Confirm(Sub()
                                                               g.ComboBox1.Text = name
                                                               g.Button1.PerformClick()
                                                           End Sub, DialogResult.Yes))
        Next
        ' Names are appended in the order they were inserted.
        Assert.Equal({"Alpha", "Beta"}, File.ReadAllLines(NameList, Encoding.Default))
        ' Exactly one matching file lies in the folder, and it is the backslash-named NameList.
        Assert.Equal({NameList}, Directory.GetFiles(Folder, "*namelist*"))

        ' A duplicate shows its notice first (answered OK), then the keep-editing question
        ' (answered Yes); only the notice is checked, and the file must stay unchanged.
        Assert.Equal("""Alpha"" は既に登録されています。", Confirm(Sub()
                                                        g.ComboBox1.Text = "Alpha"
                                                        g.Button1.PerformClick()
                                                    End Sub, DialogResult.OK, DialogResult.Yes)(0))
        Assert.Equal({"Alpha", "Beta"}, File.ReadAllLines(NameList, Encoding.Default))

        ' Button2 deletes the name, and answering No to the keep-editing question closes the form,
        ' which lets End return.
        Assert.Equal({"プレイヤーの編集作業を続けますか？"}, Confirm(Sub()
                                                           g.ComboBox1.Text = "Alpha"
                                                           g.Button2.PerformClick()
                                                       End Sub, DialogResult.No))
        [End](r)
        Assert.Equal({"Beta"}, File.ReadAllLines(NameList, Encoding.Default))
    End Sub

    <Fact>
    Public Sub EntryListsTheFileAndDropsItWithTheLastName()
        ' The file exists before the form opens, so the combo is filled from it.
        File.WriteAllLines(NameList, {"Alpha"}, Encoding.Default)
        Dim r = Begin(Sub() Main.エントリーToolStripMenuItem.PerformClick())
        Dim g = WaitForm(Of ScoreBoard.frmEntry)()
        Assert.Equal({"Alpha"}, Run(Function() g.ComboBox1.Items.Cast(Of String)().ToArray()))
        Run(Sub() g.Button2.PerformClick()) ' DELETE with no name does nothing and asks nothing
        ' Here Yes keeps the form open after the delete, so it has to be closed by hand before End
        ' can return.
        Confirm(Sub()
                    g.ComboBox1.Text = "Alpha"
                    g.Button2.PerformClick()
                End Sub, DialogResult.Yes)
        Assert.True(Run(Function() g.Visible))
        ' Deleting the last name removes the file itself rather than leaving it empty.
        Assert.False(File.Exists(NameList))
        Run(Sub() g.Close())
        [End](r)
    End Sub

    <Fact>
    Public Sub MatchupPutsTheFirstSinglesPairOnTheBoard()
        ' Without the name file the menu shows a notice and opens no matchup window.
        Assert.StartsWith("　メンバー登録ファイル -namelist- が見当たりません", Confirm(Sub() Main.マッチアップToolStripMenuItem.PerformClick()).Single())
        Assert.Empty(Run(Function() Application.OpenForms.OfType(Of ScoreBoard.frmCombination)().ToList()))

        Dim m = OpenMatchup(names)
        Try
            Run(Sub()
                    ' While the matchup window is open its menu item is disabled, so a second
                    ' window cannot be opened until this one closes.
                    Assert.False(Main.マッチアップToolStripMenuItem.Enabled)
                    ' Under Mono, dropping the prompt from slot 1 selects the prompt for a moment,
                    ' which closes slot 2 again; ticking Singles opens the slots in order once more.
                    Slot(m, 1).SelectedItem = names(0)
                    m.chkSingles.Checked = True
                    For i = 2 To 6 ' AUTO opens at three singles players
                        ' Each slot is enabled only once the slot before it is filled, so the
                        ' slots must be filled in order.
                        Assert.True(Slot(m, i).Enabled)
                        Assert.Equal(i > 3, m.btnMatch.Enabled)
                        Slot(m, i).SelectedItem = names(i - 1)
                    Next
                    m.btnMatch.PerformClick()
                    ' Six players use the six-player table: 1-2, 3-4, 5-6, 1-4, ...
                    Assert.Equal({"(1) Ann", "(2) Bob", "(1) Ann", "(4) Dan"}, {m.Pair01.Text, m.Pair02.Text, m.Pair07.Text, m.Pair08.Text})
                End Sub)
            ' SET copies pair 1 to the board and shows a notice pointing to Tools > プレイヤー, which
            ' Confirm answers.
            Assert.StartsWith("　スコア（起動）画面の「ツール」メニューの「プレイヤー」で", Confirm(Sub() m.btnSet.PerformClick()).Single())
            ' Xvfb has no window manager, so Activate raises no Activated event: the flag stays
            ' set and Tools > プレイヤー is not opened by keys. The user opens it as the notice says.
            Run(Sub()
                    ' Singles names reach the board without their (n) prefix, and the window title
                    ' changes to the singles board.
                    Assert.Equal({"Ann", "Bob", "SINGLES SCORE BOARD"}, {Main.PLAYER1.Text, Main.PLAYER2.Text, Main.Text})
                    ' The pair sent to the board is shaded, which makes closing the matchup window
                    ' ask first.
                    Assert.Equal(SystemColors.GradientActiveCaption, m.Pair01.BackColor)
                    Assert.True(Main.PlayerMenuOpen)
                    Assert.Empty(Application.OpenForms.OfType(Of ScoreBoard.frmSub)())
                End Sub)
            ' The player dialog, opened by hand here, shows the two names carried over from the
            ' matchup.
            Dim r = Begin(Sub() Main.プレイヤーToolStripMenuItem.PerformClick())
            Dim p = WaitForm(Of ScoreBoard.frmSub)()
            Run(Sub()
                    Assert.Equal({"Ann", "Bob"}, {p.TextBox2.Text, p.TextBox3.Text})
                    p.Close()
                End Sub)
            [End](r)

            ' Closing asks because everything in the window would be lost; Yes closes it and
            ' enables the menu item again.
            Assert.StartsWith("　この画面の情報を全て失いますが宜しいですか？", Confirm(Sub() m.Close(), DialogResult.Yes).Single())
            Assert.True(Run(Function() Main.マッチアップToolStripMenuItem.Enabled))
        Finally
            ' A coloured pairing makes closing ask first; clear it so a failure cannot hang the cleanup.
            Run(Sub() If Not m.IsDisposed Then m.Pair01.BackColor = SystemColors.Window)
        End Try
    End Sub

    <Fact>
    Public Sub MatchupSortsAMarkedNameListBelowThePrompt()
        ' A first line reading Sort marks the list: the marker is dropped and the remaining names
        ' are sorted below the prompt item.
        Dim m = OpenMatchup({"Sort", "Eve", "Ann", "Cid"})
        Assert.Equal({"参加者を選んで下さい。", "Ann", "Cid", "Eve"}, Run(Function() Slot(m, 1).Items.Cast(Of String)().ToArray()))
    End Sub

    <Fact>
    Public Sub SemiAutoLeagueRoundEndsOnTheLastRow()
        Dim m = OpenMatchup(names)
        Try
            Run(Sub()
                    ' League mode with NumericUpDown4 at 9 makes SET announce semi-manual pairing.
                    m.chkLeague.Checked = True
                    m.NumericUpDown4.Value = 9
                End Sub)
            Assert.StartsWith("　半手動にて組合せ作業を行います。", Confirm(Sub() m.btnSet.PerformClick()).Single())
            ' Eight NEXT clicks step down to the ninth row, whose box then reads HOME S-9.
            For i = 1 To 8
                Click(m.btnNext)
            Next
            ' The last row's box is emptied for the board's set count, taken by NEXT after the first set.
            Run(Sub()
                    Assert.Equal("HOME S-9", m.cmbH09.Text)
                    m.M10_A.Text = ""
                    m.M10_B.Text = ""
                End Sub)
            ' Four won games complete the four-game first set, then one more point is scored in
            ' the next set.
            StartMatch(games:=4)
            For g = 1 To 4
                Score(True, 3)
                Confirm(Sub() Main.btnADD_T.PerformClick())
            Next
            Score(True)
            Run(Sub() Main.rdoSUB_T.PerformClick()) ' a shaded score box lets NEXT take the set count
            ' NEXT on the last row clears the rows, enables SET again and disables NEXT, which
            ' ends the round.
            Click(m.btnNext)
            Run(Sub()
                    Assert.Equal({"", ""}, {m.M2_A.Text, m.M9_A.Text})
                    Assert.True(m.btnSet.Enabled)
                    Assert.False(m.btnNext.Enabled)
                End Sub)
        Finally
            ' As in the singles test, the shaded box is reset so that closing during cleanup asks
            ' nothing.
            Run(Sub() If Not m.IsDisposed Then m.cmbH09.BackColor = SystemColors.Window)
        End Try
    End Sub

    <Fact>
    Public Sub MatchupDoublesNeedsFiveAndPutsThePairsOnTheBoard()
        Dim m = OpenMatchup(names)
        Try
            Run(Sub()
                    ' The first pick closes slot 2 again under Mono (see above); picking another
                    ' name and back opens it.
                    For Each n In {names(0), names(1), names(0)}
                        Slot(m, 1).SelectedItem = n
                    Next
                    For i = 2 To 6
                        Assert.True(Slot(m, i).Enabled)
                        ' Doubles need five players, so btnMatch enables only when the sixth slot
                        ' is reached.
                        Assert.Equal(i > 5, m.btnMatch.Enabled)
                        Slot(m, i).SelectedItem = names(i - 1)
                    Next
                    m.btnMatch.PerformClick()
                    ' Each doubles pair shows both players, numbered, one per line: Ann and Bob
                    ' against Cid and Dan.
                    Assert.Equal({"(1) Ann" & vbCrLf & "(2) Bob", "(3) Cid" & vbCrLf & "(4) Dan"}, {m.Pair01.Text, m.Pair02.Text})
                End Sub)
            Confirm(Sub() m.btnSet.PerformClick())
            ' On the board the numbers are dropped but each side keeps its two-line name, and the
            ' title changes to the doubles board.
            Assert.Equal({"Ann" & vbCrLf & "Bob", "Cid" & vbCrLf & "Dan", "DOUBLES SCORE BOARD"},
                         Run(Function() {Main.PLAYER1.Text, Main.PLAYER2.Text, Main.Text}))
        Finally
            Run(Sub() If Not m.IsDisposed Then m.Pair01.BackColor = SystemColors.Window)
        End Try
    End Sub

    <Fact>
    Public Sub WrongLicenseKeyIsRefused()
        ' The license dialog is modal, so it is opened with Begin, and all four key boxes are
        ' filled before Button1 checks them.
        Dim r = Begin(Sub() Main.ライセンスキーToolStripMenuItem.PerformClick())
        Dim d = WaitForm(Of ScoreBoard.frmLicense)()
        Run(Sub()
                For Each k In {d.KEY1, d.KEY2, d.KEY3, d.KEY4}
                    k.Text = "0000"
                Next
            End Sub)
        ' OK asks for the key again and keeps the dialog; Cancel closes it.
        For Each answerWith In {DialogResult.OK, DialogResult.Cancel}
            ' The same retry question appears for both answers; whether the dialog is still
            ' visible afterwards shows if it was kept.
            Assert.Equal("ライセンスキーの認証に失敗しました。" & vbCrLf & "再入力を行いますか？", Confirm(Sub() d.Button1.PerformClick(), answerWith).Single())
            Assert.Equal(answerWith = DialogResult.OK, Run(Function() d.Visible))
        Next
        [End](r)
        ' After the refusal LicenseKey reads 0, Export stays disabled and the license menu item
        ' stays available.
        Assert.Equal(0, Run(Function() CInt(Main.LicenseKey)))
        Assert.False(Run(Function() Main.エクスポートToolStripMenuItem.Enabled))
        Assert.True(Run(Function() Main.ライセンスキーToolStripMenuItem.Enabled))
    End Sub
End Class
