''' <summary>
''' Checks player registration through frmSub, driven on the shared UI thread by the BoardTest
''' helpers. The first test registers with the defaults, then checks the names on the board, the
''' serve highlight on PLAYER1, the serve position, the ADDITION button captions, the status bar and
''' the opening log. The second test registers a two-line name with one set and checks that the
''' button caption keeps only the first line, cut to 18 characters ("Alexandra" 9, space 1,
''' "Montgome" 8). It then reopens the dialog, edits it and closes it without OK, and checks that
''' the name, the set count and the first server keep their earlier values.
''' </summary>
Public Class PlayerTests
    Inherits BoardTest

    <Fact>
    Public Sub PlayerDialogPutsNamesAndFormatOnTheBoard()
        Register("T. Alpha", "Y. Beta")
        Run(Sub()
                Assert.Equal("T. Alpha", Main.PLAYER1.Text)
                Assert.Equal("Y. Beta", Main.PLAYER2.Text)
                Assert.Equal(SystemColors.GradientActiveCaption, Main.PLAYER1.BackColor)
                Assert.Equal(SystemColors.Window, Main.PLAYER2.BackColor)
                Assert.Equal(1, Main.ServePstn)
                Assert.Equal("T. Alpha" & vbCrLf & "ADDITION", Main.btnADD_T.Text)
                Assert.Equal("Y. Beta" & vbCrLf & "ADDITION", Main.btnADD_B.Text)
            End Sub)
        Assert.Equal("ゲームの開始と同時にスタートボタンをクリックして下さい。", Status)
        Assert.Equal({"OPEN", "T. Alpha", "Y. Beta", "3-6-0-1", "1-1-7-0-0", "", "* 00:00:00 1st SET - 1st GAME"}, Log)
    End Sub

    <Fact>
    Public Sub ButtonsShowTheFirstLineAndClosingWithoutOkKeepsTheValues()
        Register("Alexandra Montgomery-Smith" & vbCrLf & "B. Partner", "Y. Beta", sets:=1)
        Assert.Equal("Alexandra Montgome" & vbCrLf & "ADDITION", Run(Function() Main.btnADD_T.Text))
        Dim r = Begin(Sub() Main.プレイヤーToolStripMenuItem.PerformClick())
        Dim d = WaitForm(Of ScoreBoard.frmSub)()
        Run(Sub()
                Assert.Equal({"1", "6"}, {d.ComboBox1.Text, d.ComboBox2.Text})
                d.TextBox3.Text = "Z. Other"
                d.ComboBox1.Text = "5"
                d.RadioButton2.Checked = True
                d.Close()
            End Sub)
        [End](r)
        Run(Sub()
                Assert.Equal("Y. Beta", Main.PLAYER2.Text)
                Assert.Equal({1, 1}, {CInt(Main.SetC), CInt(Main.FirstSrvr)})
            End Sub)
    End Sub
End Class
