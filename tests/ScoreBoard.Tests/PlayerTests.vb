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
End Class
